<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmForm64A
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim GeneralCellType6 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType0 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm64A))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.sprHolder = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreviewPrintSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprHolder_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtAddoftrustee = New System.Windows.Forms.TextBox()
        Me.mskDateInVerification = New System.Windows.Forms.MaskedTextBox()
        Me.mskIITDate = New System.Windows.Forms.MaskedTextBox()
        Me.mskREITDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtProportionOf13To8 = New System.Windows.Forms.TextBox()
        Me.txtProportionOf11To8 = New System.Windows.Forms.TextBox()
        Me.txtProportionOf9To8 = New System.Windows.Forms.TextBox()
        Me.txtOtherIncome = New System.Windows.Forms.TextBox()
        Me.txtDividendIncome = New System.Windows.Forms.TextBox()
        Me.txtSec10Income = New System.Windows.Forms.TextBox()
        Me.txtAggregateIncome = New System.Windows.Forms.TextBox()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.txtPlaceInVerification = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtPreYearEnding = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtNameOfTheBusinessTrustInVerificatin = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtNameInVerification = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtDayOF = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtVerifiedToday = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtCapacity = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtFatherHubbyName = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtCandidateName = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboYesno = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPreviousYear = New System.Windows.Forms.TextBox()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.txtRegOffAddress = New System.Windows.Forms.TextBox()
        Me.txtbusinesstrustname = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.sprHolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprHolder_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.sprHolder)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Me.Label57)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.txtAddoftrustee)
        Me.Panel1.Controls.Add(Me.mskDateInVerification)
        Me.Panel1.Controls.Add(Me.mskIITDate)
        Me.Panel1.Controls.Add(Me.mskREITDate)
        Me.Panel1.Controls.Add(Me.txtProportionOf13To8)
        Me.Panel1.Controls.Add(Me.txtProportionOf11To8)
        Me.Panel1.Controls.Add(Me.txtProportionOf9To8)
        Me.Panel1.Controls.Add(Me.txtOtherIncome)
        Me.Panel1.Controls.Add(Me.txtDividendIncome)
        Me.Panel1.Controls.Add(Me.txtSec10Income)
        Me.Panel1.Controls.Add(Me.txtAggregateIncome)
        Me.Panel1.Controls.Add(Me.txtPlace)
        Me.Panel1.Controls.Add(Me.txtPlaceInVerification)
        Me.Panel1.Controls.Add(Me.Label55)
        Me.Panel1.Controls.Add(Me.Label54)
        Me.Panel1.Controls.Add(Me.Label53)
        Me.Panel1.Controls.Add(Me.txtPreYearEnding)
        Me.Panel1.Controls.Add(Me.Label52)
        Me.Panel1.Controls.Add(Me.Label51)
        Me.Panel1.Controls.Add(Me.txtNameOfTheBusinessTrustInVerificatin)
        Me.Panel1.Controls.Add(Me.Label50)
        Me.Panel1.Controls.Add(Me.txtNameInVerification)
        Me.Panel1.Controls.Add(Me.Label48)
        Me.Panel1.Controls.Add(Me.txtDayOF)
        Me.Panel1.Controls.Add(Me.Label47)
        Me.Panel1.Controls.Add(Me.txtVerifiedToday)
        Me.Panel1.Controls.Add(Me.Label46)
        Me.Panel1.Controls.Add(Me.txtCapacity)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.txtFatherHubbyName)
        Me.Panel1.Controls.Add(Me.Label44)
        Me.Panel1.Controls.Add(Me.txtCandidateName)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.Label61)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.cboYesno)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.txtPreviousYear)
        Me.Panel1.Controls.Add(Me.txtPAN)
        Me.Panel1.Controls.Add(Me.txtRegOffAddress)
        Me.Panel1.Controls.Add(Me.txtbusinesstrustname)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(975, 777)
        Me.Panel1.TabIndex = 0
        '
        'sprHolder
        '
        Me.sprHolder.About = "3.0.2004.2005"
        Me.sprHolder.AccessibleDescription = "sprHolder, Sheet1, Row 0, Column 0, "
        Me.sprHolder.BackColor = System.Drawing.Color.Transparent
        Me.sprHolder.ClipboardOptions = FarPoint.Win.Spread.ClipboardOptions.NoHeaders
        Me.sprHolder.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprHolder.EditModeReplace = True
        Me.sprHolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHolder.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprHolder.Location = New System.Drawing.Point(28, 528)
        Me.sprHolder.Name = "sprHolder"
        Me.sprHolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprHolder.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprHolder_Sheet1})
        Me.sprHolder.Size = New System.Drawing.Size(925, 207)
        Me.sprHolder.TabIndex = 15
        Appearance1.BackColor = System.Drawing.SystemColors.Info
        Appearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprHolder.TextTipAppearance = Appearance1
        Me.sprHolder.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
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
        'sprHolder_Sheet1
        '
        Me.sprHolder_Sheet1.Reset()
        Me.sprHolder_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprHolder_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprHolder_Sheet1.ColumnCount = 8
        Me.sprHolder_Sheet1.RowCount = 5
        Me.sprHolder_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHolder_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHolder_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(0, 3).CellType = GeneralCellType6
        Me.sprHolder_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(0, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(0, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHolder_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHolder_Sheet1.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(1, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(1, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(1, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(1, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(1, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHolder_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHolder_Sheet1.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(2, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(2, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(2, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(2, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(2, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(2, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(2, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(2, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(2, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(2, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHolder_Sheet1.Cells.Get(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(3, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHolder_Sheet1.Cells.Get(3, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(3, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(3, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(3, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(3, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(3, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(3, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(3, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(3, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(3, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(3, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(4, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHolder_Sheet1.Cells.Get(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(4, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprHolder_Sheet1.Cells.Get(4, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(4, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(4, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(4, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(4, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(4, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(4, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(4, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(4, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.Cells.Get(4, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprHolder_Sheet1.Cells.Get(4, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprHolder_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprHolder_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name(s)"
        Me.sprHolder_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Address(s)"
        Me.sprHolder_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "PAN"
        Me.sprHolder_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Total amount distributed"
        Me.sprHolder_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Amountcome in the nature of interest referred to in section 10(23FC) [Column 5 * " & _
    "Sl. No. 10]"
        Me.sprHolder_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Amount of income in the nature of Dividend referred to in Section 115-O [Column 5 " & _
    "* Sl. No. 12]"
        Me.sprHolder_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Amount of other income [Column 5 * Sl. No. 14]"
        Me.sprHolder_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprHolder_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprHolder_Sheet1.ColumnHeader.Rows.Get(0).Height = 102.0!
        Me.sprHolder_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprHolder_Sheet1.Columns.Get(0).Visible = False
        Me.sprHolder_Sheet1.Columns.Get(1).CellType = TextCellType9
        Me.sprHolder_Sheet1.Columns.Get(1).Label = "Name(s)"
        Me.sprHolder_Sheet1.Columns.Get(1).Width = 202.0!
        TextCellType8.MaxLength = 5000
        Me.sprHolder_Sheet1.Columns.Get(2).CellType = TextCellType8
        Me.sprHolder_Sheet1.Columns.Get(2).Label = "Address(s)"
        Me.sprHolder_Sheet1.Columns.Get(2).Width = 190.0!
        TextCellType7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        TextCellType7.MaxLength = 10
        Me.sprHolder_Sheet1.Columns.Get(3).CellType = TextCellType7
        Me.sprHolder_Sheet1.Columns.Get(3).Label = "PAN"
        Me.sprHolder_Sheet1.Columns.Get(3).Width = 97.0!
        NumberCellType0.DecimalPlaces = 2
        NumberCellType0.MaximumValue = 999999999999.0R
        NumberCellType0.MinimumValue = 0R
        Me.sprHolder_Sheet1.Columns.Get(4).CellType = NumberCellType0
        Me.sprHolder_Sheet1.Columns.Get(4).Label = "Total amount distributed"
        Me.sprHolder_Sheet1.Columns.Get(4).Width = 80.0!
        Me.sprHolder_Sheet1.Columns.Get(5).CellType = NumberCellType3
        Me.sprHolder_Sheet1.Columns.Get(5).Label = "Amountcome in the nature of interest referred to in section 10(23FC) [Column 5 * Sl" & _
    ". No. 10]"
        Me.sprHolder_Sheet1.Columns.Get(5).Width = 116.0!
        Me.sprHolder_Sheet1.Columns.Get(6).CellType = NumberCellType2
        Me.sprHolder_Sheet1.Columns.Get(6).Label = "Amount of income in the nature of Dividend referred to in Section 115-O [Column 5 *" & _
    " Sl. No. 12]"
        Me.sprHolder_Sheet1.Columns.Get(6).Width = 116.0!
        Me.sprHolder_Sheet1.Columns.Get(7).CellType = NumberCellType1
        Me.sprHolder_Sheet1.Columns.Get(7).Label = "Amount of other income [Column 5 * Sl. No. 14]"
        Me.sprHolder_Sheet1.Columns.Get(7).Width = 82.0!
        Me.sprHolder_Sheet1.DataAutoCellTypes = False
        Me.sprHolder_Sheet1.DataAutoHeadings = False
        Me.sprHolder_Sheet1.DataAutoSizeColumns = False
        Me.sprHolder_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprHolder_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprHolder_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprHolder_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CType(Me.sprHolder_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprHolder_Sheet1.RowHeader.Columns.Get(0).Width = 29.0!
        Me.sprHolder_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprHolder_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprHolder_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprHolder_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprHolder_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(533, 1135)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(232, 16)
        Me.Label42.TabIndex = 90
        Me.Label42.Text = "(Signature with name of the Accoutant)"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(32, 1113)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(43, 16)
        Me.Label49.TabIndex = 89
        Me.Label49.Text = "Place"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(32, 912)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(112, 16)
        Me.Label57.TabIndex = 88
        Me.Label57.Text = "Verified today the"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(32, 896)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(358, 16)
        Me.Label56.TabIndex = 87
        Me.Label56.Text = " And that Iam competent to furnish this statement and verify it."
        '
        'txtAddoftrustee
        '
        Me.txtAddoftrustee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddoftrustee.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddoftrustee.Location = New System.Drawing.Point(379, 208)
        Me.txtAddoftrustee.Multiline = True
        Me.txtAddoftrustee.Name = "txtAddoftrustee"
        Me.txtAddoftrustee.Size = New System.Drawing.Size(456, 48)
        Me.txtAddoftrustee.TabIndex = 4
        '
        'mskDateInVerification
        '
        Me.mskDateInVerification.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateInVerification.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateInVerification.Location = New System.Drawing.Point(163, 1135)
        Me.mskDateInVerification.Mask = "##/##/####"
        Me.mskDateInVerification.Name = "mskDateInVerification"
        Me.mskDateInVerification.Size = New System.Drawing.Size(145, 21)
        Me.mskDateInVerification.TabIndex = 26
        '
        'mskIITDate
        '
        Me.mskIITDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskIITDate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskIITDate.Location = New System.Drawing.Point(709, 294)
        Me.mskIITDate.Mask = "##/##/####"
        Me.mskIITDate.Name = "mskIITDate"
        Me.mskIITDate.Size = New System.Drawing.Size(126, 22)
        Me.mskIITDate.TabIndex = 6
        '
        'mskREITDate
        '
        Me.mskREITDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskREITDate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskREITDate.Location = New System.Drawing.Point(709, 268)
        Me.mskREITDate.Mask = "##/##/####"
        Me.mskREITDate.Name = "mskREITDate"
        Me.mskREITDate.Size = New System.Drawing.Size(126, 22)
        Me.mskREITDate.TabIndex = 5
        '
        'txtProportionOf13To8
        '
        Me.txtProportionOf13To8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProportionOf13To8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProportionOf13To8.Location = New System.Drawing.Point(709, 481)
        Me.txtProportionOf13To8.Name = "txtProportionOf13To8"
        Me.txtProportionOf13To8.Size = New System.Drawing.Size(126, 22)
        Me.txtProportionOf13To8.TabIndex = 14
        Me.txtProportionOf13To8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProportionOf11To8
        '
        Me.txtProportionOf11To8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProportionOf11To8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProportionOf11To8.Location = New System.Drawing.Point(709, 435)
        Me.txtProportionOf11To8.Name = "txtProportionOf11To8"
        Me.txtProportionOf11To8.Size = New System.Drawing.Size(126, 22)
        Me.txtProportionOf11To8.TabIndex = 12
        Me.txtProportionOf11To8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProportionOf9To8
        '
        Me.txtProportionOf9To8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProportionOf9To8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProportionOf9To8.Location = New System.Drawing.Point(709, 389)
        Me.txtProportionOf9To8.Name = "txtProportionOf9To8"
        Me.txtProportionOf9To8.Size = New System.Drawing.Size(126, 22)
        Me.txtProportionOf9To8.TabIndex = 10
        Me.txtProportionOf9To8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOtherIncome
        '
        Me.txtOtherIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherIncome.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherIncome.Location = New System.Drawing.Point(709, 458)
        Me.txtOtherIncome.Name = "txtOtherIncome"
        Me.txtOtherIncome.Size = New System.Drawing.Size(126, 22)
        Me.txtOtherIncome.TabIndex = 13
        Me.txtOtherIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDividendIncome
        '
        Me.txtDividendIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDividendIncome.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDividendIncome.Location = New System.Drawing.Point(709, 412)
        Me.txtDividendIncome.Name = "txtDividendIncome"
        Me.txtDividendIncome.Size = New System.Drawing.Size(126, 22)
        Me.txtDividendIncome.TabIndex = 11
        Me.txtDividendIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSec10Income
        '
        Me.txtSec10Income.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSec10Income.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSec10Income.Location = New System.Drawing.Point(709, 366)
        Me.txtSec10Income.Name = "txtSec10Income"
        Me.txtSec10Income.Size = New System.Drawing.Size(126, 22)
        Me.txtSec10Income.TabIndex = 9
        Me.txtSec10Income.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAggregateIncome
        '
        Me.txtAggregateIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAggregateIncome.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAggregateIncome.Location = New System.Drawing.Point(709, 343)
        Me.txtAggregateIncome.Name = "txtAggregateIncome"
        Me.txtAggregateIncome.ReadOnly = True
        Me.txtAggregateIncome.Size = New System.Drawing.Size(126, 22)
        Me.txtAggregateIncome.TabIndex = 8
        Me.txtAggregateIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(150, 943)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(259, 22)
        Me.txtPlace.TabIndex = 21
        '
        'txtPlaceInVerification
        '
        Me.txtPlaceInVerification.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlaceInVerification.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaceInVerification.Location = New System.Drawing.Point(163, 1109)
        Me.txtPlaceInVerification.Name = "txtPlaceInVerification"
        Me.txtPlaceInVerification.Size = New System.Drawing.Size(145, 21)
        Me.txtPlaceInVerification.TabIndex = 25
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(32, 1159)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(40, 13)
        Me.Label55.TabIndex = 70
        Me.Label55.Text = "Notes"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(32, 1135)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(37, 16)
        Me.Label54.TabIndex = 69
        Me.Label54.Text = "Date"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(32, 1091)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(621, 16)
        Me.Label53.TabIndex = 68
        Me.Label53.Text = "2.I/We declare that the above particulars are true and correct to the best of my/" & _
    "our knowledge and belief."
        '
        'txtPreYearEnding
        '
        Me.txtPreYearEnding.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPreYearEnding.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreYearEnding.Location = New System.Drawing.Point(229, 1064)
        Me.txtPreYearEnding.Name = "txtPreYearEnding"
        Me.txtPreYearEnding.Size = New System.Drawing.Size(211, 22)
        Me.txtPreYearEnding.TabIndex = 24
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(32, 1064)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(173, 16)
        Me.Label52.TabIndex = 66
        Me.Label52.Text = "for the previous year ending"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(607, 1047)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(191, 15)
        Me.Label51.TabIndex = 65
        Me.Label51.Text = "(name of the Business Trust)"
        '
        'txtNameOfTheBusinessTrustInVerificatin
        '
        Me.txtNameOfTheBusinessTrustInVerificatin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameOfTheBusinessTrustInVerificatin.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameOfTheBusinessTrustInVerificatin.Location = New System.Drawing.Point(229, 1040)
        Me.txtNameOfTheBusinessTrustInVerificatin.Name = "txtNameOfTheBusinessTrustInVerificatin"
        Me.txtNameOfTheBusinessTrustInVerificatin.Size = New System.Drawing.Size(372, 22)
        Me.txtNameOfTheBusinessTrustInVerificatin.TabIndex = 23
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(32, 1022)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(758, 32)
        Me.Label50.TabIndex = 63
        Me.Label50.Text = "have examined the books of account and other documents showing the particulars of" & _
    " income earned and the income distributed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to the unit holders by the "
        '
        'txtNameInVerification
        '
        Me.txtNameInVerification.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameInVerification.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameInVerification.Location = New System.Drawing.Point(87, 997)
        Me.txtNameInVerification.Name = "txtNameInVerification"
        Me.txtNameInVerification.Size = New System.Drawing.Size(690, 22)
        Me.txtNameInVerification.TabIndex = 22
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(32, 946)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(43, 16)
        Me.Label48.TabIndex = 60
        Me.Label48.Text = "Place"
        '
        'txtDayOF
        '
        Me.txtDayOF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDayOF.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDayOF.Location = New System.Drawing.Point(466, 915)
        Me.txtDayOF.Name = "txtDayOF"
        Me.txtDayOF.Size = New System.Drawing.Size(311, 22)
        Me.txtDayOF.TabIndex = 20
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(415, 917)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(45, 16)
        Me.Label47.TabIndex = 58
        Me.Label47.Text = "day of"
        '
        'txtVerifiedToday
        '
        Me.txtVerifiedToday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerifiedToday.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerifiedToday.Location = New System.Drawing.Point(150, 915)
        Me.txtVerifiedToday.Name = "txtVerifiedToday"
        Me.txtVerifiedToday.Size = New System.Drawing.Size(259, 22)
        Me.txtVerifiedToday.TabIndex = 19
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(427, 875)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(86, 16)
        Me.Label46.TabIndex = 56
        Me.Label46.Text = "(designation)"
        '
        'txtCapacity
        '
        Me.txtCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapacity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCapacity.Location = New System.Drawing.Point(150, 873)
        Me.txtCapacity.Name = "txtCapacity"
        Me.txtCapacity.Size = New System.Drawing.Size(259, 22)
        Me.txtCapacity.TabIndex = 18
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(32, 841)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(749, 52)
        Me.Label45.TabIndex = 54
        Me.Label45.Text = resources.GetString("Label45.Text")
        '
        'txtFatherHubbyName
        '
        Me.txtFatherHubbyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFatherHubbyName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFatherHubbyName.Location = New System.Drawing.Point(356, 819)
        Me.txtFatherHubbyName.Name = "txtFatherHubbyName"
        Me.txtFatherHubbyName.Size = New System.Drawing.Size(421, 22)
        Me.txtFatherHubbyName.TabIndex = 17
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(27, 820)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(316, 16)
        Me.Label44.TabIndex = 52
        Me.Label44.Text = "(Name in full and in block letters)son/daughter/wifeof"
        '
        'txtCandidateName
        '
        Me.txtCandidateName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCandidateName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCandidateName.Location = New System.Drawing.Point(55, 797)
        Me.txtCandidateName.Name = "txtCandidateName"
        Me.txtCandidateName.Size = New System.Drawing.Size(722, 22)
        Me.txtCandidateName.TabIndex = 16
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(78, 1158)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(681, 50)
        Me.Label43.TabIndex = 50
        Me.Label43.Text = "1. ""Accountant"" means the accountant as defined in the Explanation to sub-sectio" & _
    "n(2) of section 288 of theIncome-tax Act, 1961." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. * Strike out whichever isnot " & _
    "applicable.""."
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(32, 997)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(44, 16)
        Me.Label41.TabIndex = 48
        Me.Label41.Text = "I/We* "
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(32, 801)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(356, 16)
        Me.Label61.TabIndex = 46
        Me.Label61.Text = "I,                                                                              " & _
    "                                    "
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(353, 978)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(71, 13)
        Me.Label40.TabIndex = 47
        Me.Label40.Text = "Verification"
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(27, 767)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(946, 18)
        Me.Label38.TabIndex = 45
        Me.Label38.Text = "Enclose audited accounts including balancesheet,annual report,if any,with certifi" & _
    "ed copy of income and appropiation towards distribuation of income."
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(27, 751)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(629, 16)
        Me.Label37.TabIndex = 44
        Me.Label37.Text = "Enclose a copy of the trust deed registered under the provisions of the Registera" & _
    "tion Act,1908,(16 of 1908)."
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(27, 735)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(706, 16)
        Me.Label36.TabIndex = 43
        Me.Label36.Text = "Enclose a copy of the certificate of registeration under the securities and Excha" & _
    "nge Board of India Act,1992,(15 of 1992)."
        '
        'cboYesno
        '
        Me.cboYesno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboYesno.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboYesno.FormattingEnabled = True
        Me.cboYesno.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboYesno.Location = New System.Drawing.Point(746, 318)
        Me.cboYesno.Name = "cboYesno"
        Me.cboYesno.Size = New System.Drawing.Size(89, 23)
        Me.cboYesno.TabIndex = 7
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(23, 506)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(866, 16)
        Me.Label35.TabIndex = 40
        Me.Label35.Text = "15.   Details of persons being unit holders,reffered to in sub-section(1) of sect" & _
    "ion 115UA to whome the income is distrebuted,in the following format :-"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(23, 484)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(159, 16)
        Me.Label33.TabIndex = 38
        Me.Label33.Text = "14.   Proportion of (13 to 8)"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(23, 461)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(292, 16)
        Me.Label31.TabIndex = 36
        Me.Label31.Text = "13.   Income other than that reffered to in 9 and 11"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(23, 438)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(159, 16)
        Me.Label29.TabIndex = 34
        Me.Label29.Text = "12.   Proportion of (11 to 8)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(23, 415)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(351, 16)
        Me.Label27.TabIndex = 32
        Me.Label27.Text = "11.   Income by way of Dividend reffered to in section 115-0"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(23, 392)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(152, 16)
        Me.Label25.TabIndex = 30
        Me.Label25.Text = "10.   Proportion of (9 to 8)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(23, 369)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(355, 16)
        Me.Label23.TabIndex = 28
        Me.Label23.Text = "9.     Income by way of intrest reffered to in section 10 (23FC)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(23, 346)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(424, 16)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "8.     Aggregate income of the Business Trust form all sources(9+11+13)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(23, 321)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(717, 16)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "7.     Whether the units of the business trust are listed on any recognised stock e" & _
    "xchange at any time during previous year "
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(54, 296)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(608, 16)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "(ii) Under the Securities And Exchange Board Of India (Infrastructure Investment " & _
    "Trust) Regulation,2014"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(53, 270)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(605, 16)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "(i)  Under the securities and Exchange Board of India(Real Estate Investment Trus" & _
    "t ) Regulations,2014"
        '
        'txtPreviousYear
        '
        Me.txtPreviousYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPreviousYear.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreviousYear.Location = New System.Drawing.Point(379, 185)
        Me.txtPreviousYear.Name = "txtPreviousYear"
        Me.txtPreviousYear.Size = New System.Drawing.Size(456, 22)
        Me.txtPreviousYear.TabIndex = 3
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPAN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN.Location = New System.Drawing.Point(379, 162)
        Me.txtPAN.MaxLength = 10
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(456, 22)
        Me.txtPAN.TabIndex = 2
        '
        'txtRegOffAddress
        '
        Me.txtRegOffAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRegOffAddress.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegOffAddress.Location = New System.Drawing.Point(379, 112)
        Me.txtRegOffAddress.Multiline = True
        Me.txtRegOffAddress.Name = "txtRegOffAddress"
        Me.txtRegOffAddress.Size = New System.Drawing.Size(456, 48)
        Me.txtRegOffAddress.TabIndex = 1
        '
        'txtbusinesstrustname
        '
        Me.txtbusinesstrustname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbusinesstrustname.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbusinesstrustname.Location = New System.Drawing.Point(379, 88)
        Me.txtbusinesstrustname.Name = "txtbusinesstrustname"
        Me.txtbusinesstrustname.Size = New System.Drawing.Size(456, 22)
        Me.txtbusinesstrustname.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(23, 249)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(330, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "6.     Date of registeration of the business trust with SEBI"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(23, 224)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(353, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "5.     Name and address of the trustees of the business trust"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(23, 188)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "4.     Previous year ending"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(23, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "3.     Permenent Account Number"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(218, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "2.     Address of the registered office"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(189, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "1.     Name of the business trust"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(188, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(666, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Statement of Income distributed by a business trust to be furnished under sectio" & _
    "n 115UA of the income-tax Act,1961"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(343, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "[ Seerule 12CA(2)(i) ]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(343, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Form No. 64A"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(219, 754)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblAssesseeNo)
        Me.Panel2.Controls.Add(Me.lblFY)
        Me.Panel2.Controls.Add(Me.Label60)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.btnPrint)
        Me.Panel2.Controls.Add(Me.btnPreview)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(975, 69)
        Me.Panel2.TabIndex = 0
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(246, 6)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 32
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(127, 6)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(77, 16)
        Me.lblFY.TabIndex = 31
        Me.lblFY.Text = "2014-2015"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(3, 6)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(94, 16)
        Me.Label60.TabIndex = 29
        Me.Label60.Text = "Financial Year"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtTop)
        Me.GroupBox2.Controls.Add(Me.txtLeft)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.Label59)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 25)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(183, 37)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(133, 13)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(46, 21)
        Me.txtTop.TabIndex = 1
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(47, 13)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(41, 21)
        Me.txtLeft.TabIndex = 0
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(98, 15)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(26, 13)
        Me.Label58.TabIndex = 11
        Me.Label58.Text = "Top"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(12, 16)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(25, 13)
        Me.Label59.TabIndex = 10
        Me.Label59.Text = "Left"
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(643, 6)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(85, 25)
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "&Print          "
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(538, 6)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(99, 25)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "Preview        "
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(734, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(79, 25)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "&Close      "
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(469, 6)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'frmForm64A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(992, 661)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmForm64A"
        Me.Text = "Form No. 64A - Statement of Income Distributed by a Business Trust"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprHolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprHolder_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPreviousYear As System.Windows.Forms.TextBox
    Friend WithEvents txtPAN As System.Windows.Forms.TextBox
    Friend WithEvents txtRegOffAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtbusinesstrustname As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cboYesno As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtNameInVerification As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtDayOF As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtVerifiedToday As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtCapacity As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtFatherHubbyName As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtNameOfTheBusinessTrustInVerificatin As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtPreYearEnding As System.Windows.Forms.TextBox
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents txtPlaceInVerification As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtAggregateIncome As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherIncome As System.Windows.Forms.TextBox
    Friend WithEvents txtDividendIncome As System.Windows.Forms.TextBox
    Friend WithEvents txtSec10Income As System.Windows.Forms.TextBox
    Friend WithEvents txtProportionOf13To8 As System.Windows.Forms.TextBox
    Friend WithEvents txtProportionOf11To8 As System.Windows.Forms.TextBox
    Friend WithEvents txtProportionOf9To8 As System.Windows.Forms.TextBox
    Friend WithEvents mskREITDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskIITDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskDateInVerification As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtAddoftrustee As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents sprHolder As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprHolder_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtCandidateName As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreviewPrintSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
