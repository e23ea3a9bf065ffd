<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm10B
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm10B))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.txtBalance = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.radMain = New System.Windows.Forms.RadioButton()
        Me.radAnnexureII = New System.Windows.Forms.RadioButton()
        Me.radAnnexureIII = New System.Windows.Forms.RadioButton()
        Me.radAnnexureI = New System.Windows.Forms.RadioButton()
        Me.grpAnnexureI = New System.Windows.Forms.GroupBox()
        Me.txtAnnexureI8c = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtAnnexureI8b = New System.Windows.Forms.TextBox()
        Me.txtAnnexureI8a = New System.Windows.Forms.TextBox()
        Me.txtAnnexureI7 = New System.Windows.Forms.TextBox()
        Me.txtAnnexureI6 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtAnnexureI5 = New System.Windows.Forms.TextBox()
        Me.txtAnnexureI4 = New System.Windows.Forms.TextBox()
        Me.txtAnnexureI3 = New System.Windows.Forms.TextBox()
        Me.txtAnnexureI2 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtAnnexureI1 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.grpAnnexureII = New System.Windows.Forms.GroupBox()
        Me.txtAnnII8 = New System.Windows.Forms.TextBox()
        Me.txtAnnII7 = New System.Windows.Forms.TextBox()
        Me.txtAnnII6 = New System.Windows.Forms.TextBox()
        Me.txtAnnII5 = New System.Windows.Forms.TextBox()
        Me.txtAnnII4 = New System.Windows.Forms.TextBox()
        Me.txtAnnII3 = New System.Windows.Forms.TextBox()
        Me.txtAnnII2 = New System.Windows.Forms.TextBox()
        Me.txtAnnII1 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.grpAnnexureIII = New System.Windows.Forms.GroupBox()
        Me.sprAnn3 = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PreviewPrintSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprAnn3_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpAnnexureI.SuspendLayout()
        Me.grpAnnexureII.SuspendLayout()
        Me.grpAnnexureIII.SuspendLayout()
        CType(Me.sprAnn3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprAnn3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1466, 71)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTop)
        Me.GroupBox1.Controls.Add(Me.txtLeft)
        Me.GroupBox1.Controls.Add(Me.Label106)
        Me.GroupBox1.Controls.Add(Me.Label107)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(1216, 1)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(207, 50)
        Me.GroupBox1.TabIndex = 444
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Margin  (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(152, 21)
        Me.txtTop.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(45, 24)
        Me.txtTop.TabIndex = 1
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(55, 21)
        Me.txtLeft.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(43, 24)
        Me.txtLeft.TabIndex = 0
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(107, 23)
        Me.Label106.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(34, 18)
        Me.Label106.TabIndex = 2
        Me.Label106.Text = "Top"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(9, 23)
        Me.Label107.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(32, 18)
        Me.Label107.TabIndex = 0
        Me.Label107.Text = "Left"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(11, 28)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 17)
        Me.lblAssesseeNo.TabIndex = 443
        Me.lblAssesseeNo.Text = "ANo"
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(137, 4)
        Me.lblFY.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(96, 20)
        Me.lblFY.TabIndex = 442
        Me.lblFY.Text = "2014-2015"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(4, 4)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(115, 20)
        Me.Label60.TabIndex = 441
        Me.Label60.Text = "Financial Year"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1123, 1)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(85, 31)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "&Close"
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
        Me.btnSave.Location = New System.Drawing.Point(828, 1)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 31)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(1033, 1)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(85, 31)
        Me.btnPrint.TabIndex = 13
        Me.btnPrint.Text = "&Print"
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
        Me.btnPreview.Location = New System.Drawing.Point(925, 1)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(100, 31)
        Me.btnPreview.TabIndex = 12
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(128, 46)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(879, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Audit report under section 12A(b) of the Income-tax Act, 1961, in the case of cha" & _
    "ritable or religious trusts or institutions"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(552, 26)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "[See rule 17B]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(525, 1)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Form No. 10B"
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain.Controls.Add(Me.Label35)
        Me.pnlMain.Controls.Add(Me.Label13)
        Me.pnlMain.Controls.Add(Me.Label12)
        Me.pnlMain.Controls.Add(Me.mskDate)
        Me.pnlMain.Controls.Add(Me.txtPlace)
        Me.pnlMain.Controls.Add(Me.Label11)
        Me.pnlMain.Controls.Add(Me.Label10)
        Me.pnlMain.Controls.Add(Me.txtYear)
        Me.pnlMain.Controls.Add(Me.txtBalance)
        Me.pnlMain.Controls.Add(Me.Label9)
        Me.pnlMain.Controls.Add(Me.Label8)
        Me.pnlMain.Controls.Add(Me.txtCity)
        Me.pnlMain.Controls.Add(Me.txtName)
        Me.pnlMain.Controls.Add(Me.Label7)
        Me.pnlMain.Controls.Add(Me.Label6)
        Me.pnlMain.Controls.Add(Me.Label5)
        Me.pnlMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMain.Location = New System.Drawing.Point(4, 202)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1439, 556)
        Me.pnlMain.TabIndex = 1
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(24, 283)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(357, 20)
        Me.Label35.TabIndex = 16
        Me.Label35.Text = "The prescribed particulars are annexed hereto."
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(95, 400)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(1185, 118)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = resources.GetString("Label13.Text")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(24, 400)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 18)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Notes:-"
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate.Location = New System.Drawing.Point(89, 357)
        Me.mskDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskDate.Mask = "##/##/####"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(283, 24)
        Me.mskDate.TabIndex = 13
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(89, 329)
        Me.txtPlace.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(283, 24)
        Me.txtPlace.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(24, 358)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 20)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Date"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 331)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 20)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Place"
        '
        'txtYear
        '
        Me.txtYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYear.Location = New System.Drawing.Point(796, 250)
        Me.txtYear.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(309, 24)
        Me.txtYear.TabIndex = 9
        '
        'txtBalance
        '
        Me.txtBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBalance.Location = New System.Drawing.Point(796, 220)
        Me.txtBalance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.Size = New System.Drawing.Size(309, 24)
        Me.txtBalance.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(24, 252)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(1256, 23)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "(ii) in the case of the profit and loss account, of the profit or loss of its acc" & _
    "ounting year ending on"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(24, 223)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(1256, 25)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "(i) in the case of the balance sheet, of the state of affairs of the abovenamed * trust/institution as at                                                                                   and "
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(223, 53)
        Me.txtCity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(414, 24)
        Me.txtCity.TabIndex = 5
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(375, 22)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(779, 24)
        Me.txtName.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 106)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1256, 111)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 58)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(1256, 39)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 23)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1256, 20)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.radMain)
        Me.GroupBox2.Controls.Add(Me.radAnnexureII)
        Me.GroupBox2.Controls.Add(Me.radAnnexureIII)
        Me.GroupBox2.Controls.Add(Me.radAnnexureI)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(0, 71)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(1466, 129)
        Me.GroupBox2.TabIndex = 452
        Me.GroupBox2.TabStop = False
        '
        'radMain
        '
        Me.radMain.AutoSize = True
        Me.radMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.radMain.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radMain.Location = New System.Drawing.Point(16, 9)
        Me.radMain.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.radMain.Name = "radMain"
        Me.radMain.Size = New System.Drawing.Size(207, 24)
        Me.radMain.TabIndex = 456
        Me.radMain.TabStop = True
        Me.radMain.Text = "Home page (Main form)"
        Me.radMain.UseVisualStyleBackColor = True
        '
        'radAnnexureII
        '
        Me.radAnnexureII.AutoSize = True
        Me.radAnnexureII.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.radAnnexureII.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radAnnexureII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAnnexureII.Location = New System.Drawing.Point(16, 70)
        Me.radAnnexureII.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.radAnnexureII.Name = "radAnnexureII"
        Me.radAnnexureII.Size = New System.Drawing.Size(1018, 24)
        Me.radAnnexureII.TabIndex = 453
        Me.radAnnexureII.TabStop = True
        Me.radAnnexureII.Text = "Annexure - Statement of Particulars - II. Application or use of income or propert" & _
    "y for the benifit of persons referred to in section 13(3)"
        Me.radAnnexureII.UseVisualStyleBackColor = True
        '
        'radAnnexureIII
        '
        Me.radAnnexureIII.AutoSize = True
        Me.radAnnexureIII.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.radAnnexureIII.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radAnnexureIII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAnnexureIII.Location = New System.Drawing.Point(16, 98)
        Me.radAnnexureIII.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.radAnnexureIII.Name = "radAnnexureIII"
        Me.radAnnexureIII.Size = New System.Drawing.Size(974, 24)
        Me.radAnnexureIII.TabIndex = 454
        Me.radAnnexureIII.TabStop = True
        Me.radAnnexureIII.Text = "Annexure - Statement of Particulars - III. Investments held at any time during th" & _
    "e previous year(s) in concerns in which persons"
        Me.radAnnexureIII.UseVisualStyleBackColor = True
        '
        'radAnnexureI
        '
        Me.radAnnexureI.AutoSize = True
        Me.radAnnexureI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.radAnnexureI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radAnnexureI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAnnexureI.Location = New System.Drawing.Point(16, 39)
        Me.radAnnexureI.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.radAnnexureI.Name = "radAnnexureI"
        Me.radAnnexureI.Size = New System.Drawing.Size(750, 24)
        Me.radAnnexureI.TabIndex = 452
        Me.radAnnexureI.TabStop = True
        Me.radAnnexureI.Text = "Annexure - Statement of Particulars - I. Application of income for charitable or " & _
    "religious purposes"
        Me.radAnnexureI.UseVisualStyleBackColor = True
        '
        'grpAnnexureI
        '
        Me.grpAnnexureI.BackColor = System.Drawing.Color.Transparent
        Me.grpAnnexureI.Controls.Add(Me.txtAnnexureI8c)
        Me.grpAnnexureI.Controls.Add(Me.Button3)
        Me.grpAnnexureI.Controls.Add(Me.txtAnnexureI8b)
        Me.grpAnnexureI.Controls.Add(Me.txtAnnexureI8a)
        Me.grpAnnexureI.Controls.Add(Me.txtAnnexureI7)
        Me.grpAnnexureI.Controls.Add(Me.txtAnnexureI6)
        Me.grpAnnexureI.Controls.Add(Me.Button2)
        Me.grpAnnexureI.Controls.Add(Me.txtAnnexureI5)
        Me.grpAnnexureI.Controls.Add(Me.txtAnnexureI4)
        Me.grpAnnexureI.Controls.Add(Me.txtAnnexureI3)
        Me.grpAnnexureI.Controls.Add(Me.txtAnnexureI2)
        Me.grpAnnexureI.Controls.Add(Me.Label24)
        Me.grpAnnexureI.Controls.Add(Me.Label23)
        Me.grpAnnexureI.Controls.Add(Me.Label22)
        Me.grpAnnexureI.Controls.Add(Me.Label21)
        Me.grpAnnexureI.Controls.Add(Me.Label20)
        Me.grpAnnexureI.Controls.Add(Me.Label19)
        Me.grpAnnexureI.Controls.Add(Me.Label18)
        Me.grpAnnexureI.Controls.Add(Me.txtAnnexureI1)
        Me.grpAnnexureI.Controls.Add(Me.Label17)
        Me.grpAnnexureI.Controls.Add(Me.Label16)
        Me.grpAnnexureI.Controls.Add(Me.Label15)
        Me.grpAnnexureI.Controls.Add(Me.Label14)
        Me.grpAnnexureI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAnnexureI.Location = New System.Drawing.Point(20, 233)
        Me.grpAnnexureI.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpAnnexureI.Name = "grpAnnexureI"
        Me.grpAnnexureI.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpAnnexureI.Size = New System.Drawing.Size(59, 44)
        Me.grpAnnexureI.TabIndex = 16
        Me.grpAnnexureI.TabStop = False
        Me.grpAnnexureI.Text = "Annexure I"
        '
        'txtAnnexureI8c
        '
        Me.txtAnnexureI8c.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexureI8c.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexureI8c.Location = New System.Drawing.Point(833, 481)
        Me.txtAnnexureI8c.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnexureI8c.Multiline = True
        Me.txtAnnexureI8c.Name = "txtAnnexureI8c"
        Me.txtAnnexureI8c.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnexureI8c.Size = New System.Drawing.Size(573, 44)
        Me.txtAnnexureI8c.TabIndex = 33
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(1017, 738)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 28)
        Me.Button3.TabIndex = 32
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtAnnexureI8b
        '
        Me.txtAnnexureI8b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexureI8b.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexureI8b.Location = New System.Drawing.Point(833, 441)
        Me.txtAnnexureI8b.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnexureI8b.Multiline = True
        Me.txtAnnexureI8b.Name = "txtAnnexureI8b"
        Me.txtAnnexureI8b.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnexureI8b.Size = New System.Drawing.Size(573, 44)
        Me.txtAnnexureI8b.TabIndex = 31
        '
        'txtAnnexureI8a
        '
        Me.txtAnnexureI8a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexureI8a.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexureI8a.Location = New System.Drawing.Point(833, 398)
        Me.txtAnnexureI8a.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnexureI8a.Multiline = True
        Me.txtAnnexureI8a.Name = "txtAnnexureI8a"
        Me.txtAnnexureI8a.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnexureI8a.Size = New System.Drawing.Size(573, 44)
        Me.txtAnnexureI8a.TabIndex = 30
        '
        'txtAnnexureI7
        '
        Me.txtAnnexureI7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexureI7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexureI7.Location = New System.Drawing.Point(833, 311)
        Me.txtAnnexureI7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnexureI7.Multiline = True
        Me.txtAnnexureI7.Name = "txtAnnexureI7"
        Me.txtAnnexureI7.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnexureI7.Size = New System.Drawing.Size(573, 44)
        Me.txtAnnexureI7.TabIndex = 29
        '
        'txtAnnexureI6
        '
        Me.txtAnnexureI6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexureI6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexureI6.Location = New System.Drawing.Point(833, 266)
        Me.txtAnnexureI6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnexureI6.Multiline = True
        Me.txtAnnexureI6.Name = "txtAnnexureI6"
        Me.txtAnnexureI6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnexureI6.Size = New System.Drawing.Size(573, 44)
        Me.txtAnnexureI6.TabIndex = 28
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(483, 862)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 28)
        Me.Button2.TabIndex = 27
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtAnnexureI5
        '
        Me.txtAnnexureI5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexureI5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexureI5.Location = New System.Drawing.Point(833, 220)
        Me.txtAnnexureI5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnexureI5.Multiline = True
        Me.txtAnnexureI5.Name = "txtAnnexureI5"
        Me.txtAnnexureI5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnexureI5.Size = New System.Drawing.Size(573, 44)
        Me.txtAnnexureI5.TabIndex = 26
        '
        'txtAnnexureI4
        '
        Me.txtAnnexureI4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexureI4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexureI4.Location = New System.Drawing.Point(833, 175)
        Me.txtAnnexureI4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnexureI4.Multiline = True
        Me.txtAnnexureI4.Name = "txtAnnexureI4"
        Me.txtAnnexureI4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnexureI4.Size = New System.Drawing.Size(573, 44)
        Me.txtAnnexureI4.TabIndex = 25
        '
        'txtAnnexureI3
        '
        Me.txtAnnexureI3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexureI3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexureI3.Location = New System.Drawing.Point(833, 129)
        Me.txtAnnexureI3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnexureI3.Multiline = True
        Me.txtAnnexureI3.Name = "txtAnnexureI3"
        Me.txtAnnexureI3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnexureI3.Size = New System.Drawing.Size(573, 44)
        Me.txtAnnexureI3.TabIndex = 24
        '
        'txtAnnexureI2
        '
        Me.txtAnnexureI2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexureI2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexureI2.Location = New System.Drawing.Point(833, 66)
        Me.txtAnnexureI2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnexureI2.Multiline = True
        Me.txtAnnexureI2.Name = "txtAnnexureI2"
        Me.txtAnnexureI2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnexureI2.Size = New System.Drawing.Size(573, 44)
        Me.txtAnnexureI2.TabIndex = 23
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(33, 481)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(759, 59)
        Me.Label24.TabIndex = 18
        Me.Label24.Text = resources.GetString("Label24.Text")
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(33, 441)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(759, 39)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "(b) has ceased to remain invested in any security referred to in section 11(2)(b)(" & _
    "i) or deposited" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      in any account referred to in section 11(2)(b)(ii) or section 11(2)(" & _
    "b)(iii), or"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(33, 398)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(759, 39)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "(a) has been applied for purposes other than charitable or religious purposes or " & _
    "has ceased" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      to be accumulated or set apart   for application thereto, or"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(27, 374)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(1081, 20)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "8. Whether, during the previous year, any part of income accumulated or set apart" & _
    " for specified purposes under section 11(2) in any earlier year-"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(27, 314)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(747, 59)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = resources.GetString("Label20.Text")
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(27, 266)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(747, 39)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "6. Whether the amount of income mentioned in item 5 above has been invested or dep" & _
    "osited" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     in the manner laid down in section 11(2)(b) ? If so,the details thereof"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(27, 220)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(747, 39)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "5. Amount of income, in addition to the amount referred to in item 3 above,accumu" & _
    "lated or " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    set apart for specified purposes under section 11(2)"
        '
        'txtAnnexureI1
        '
        Me.txtAnnexureI1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexureI1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexureI1.Location = New System.Drawing.Point(833, 21)
        Me.txtAnnexureI1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnexureI1.Multiline = True
        Me.txtAnnexureI1.Name = "txtAnnexureI1"
        Me.txtAnnexureI1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnexureI1.Size = New System.Drawing.Size(573, 44)
        Me.txtAnnexureI1.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(27, 191)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(747, 20)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "4. Amount of income eligible for exemption under section 11(1)(c) (Give details)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(27, 129)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(747, 59)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(27, 66)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(747, 59)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(27, 21)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(747, 43)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "1. Amount of income of the previous year applied to charitable or religious purpo" & _
    "ses" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    in India during that year"
        '
        'grpAnnexureII
        '
        Me.grpAnnexureII.BackColor = System.Drawing.Color.Transparent
        Me.grpAnnexureII.Controls.Add(Me.txtAnnII8)
        Me.grpAnnexureII.Controls.Add(Me.txtAnnII7)
        Me.grpAnnexureII.Controls.Add(Me.txtAnnII6)
        Me.grpAnnexureII.Controls.Add(Me.txtAnnII5)
        Me.grpAnnexureII.Controls.Add(Me.txtAnnII4)
        Me.grpAnnexureII.Controls.Add(Me.txtAnnII3)
        Me.grpAnnexureII.Controls.Add(Me.txtAnnII2)
        Me.grpAnnexureII.Controls.Add(Me.txtAnnII1)
        Me.grpAnnexureII.Controls.Add(Me.Label33)
        Me.grpAnnexureII.Controls.Add(Me.Label32)
        Me.grpAnnexureII.Controls.Add(Me.Label31)
        Me.grpAnnexureII.Controls.Add(Me.Label30)
        Me.grpAnnexureII.Controls.Add(Me.Label29)
        Me.grpAnnexureII.Controls.Add(Me.Label28)
        Me.grpAnnexureII.Controls.Add(Me.Label27)
        Me.grpAnnexureII.Controls.Add(Me.Label26)
        Me.grpAnnexureII.Controls.Add(Me.Label25)
        Me.grpAnnexureII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAnnexureII.Location = New System.Drawing.Point(21, 258)
        Me.grpAnnexureII.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpAnnexureII.Name = "grpAnnexureII"
        Me.grpAnnexureII.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpAnnexureII.Size = New System.Drawing.Size(121, 16)
        Me.grpAnnexureII.TabIndex = 453
        Me.grpAnnexureII.TabStop = False
        Me.grpAnnexureII.Text = "Annexure II"
        Me.grpAnnexureII.Visible = False
        '
        'txtAnnII8
        '
        Me.txtAnnII8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnII8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnII8.Location = New System.Drawing.Point(905, 423)
        Me.txtAnnII8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnII8.Multiline = True
        Me.txtAnnII8.Name = "txtAnnII8"
        Me.txtAnnII8.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnII8.Size = New System.Drawing.Size(498, 44)
        Me.txtAnnII8.TabIndex = 24
        '
        'txtAnnII7
        '
        Me.txtAnnII7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnII7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnII7.Location = New System.Drawing.Point(905, 377)
        Me.txtAnnII7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnII7.Multiline = True
        Me.txtAnnII7.Name = "txtAnnII7"
        Me.txtAnnII7.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnII7.Size = New System.Drawing.Size(498, 44)
        Me.txtAnnII7.TabIndex = 23
        '
        'txtAnnII6
        '
        Me.txtAnnII6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnII6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnII6.Location = New System.Drawing.Point(905, 331)
        Me.txtAnnII6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnII6.Multiline = True
        Me.txtAnnII6.Name = "txtAnnII6"
        Me.txtAnnII6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnII6.Size = New System.Drawing.Size(498, 44)
        Me.txtAnnII6.TabIndex = 22
        '
        'txtAnnII5
        '
        Me.txtAnnII5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnII5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnII5.Location = New System.Drawing.Point(905, 286)
        Me.txtAnnII5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnII5.Multiline = True
        Me.txtAnnII5.Name = "txtAnnII5"
        Me.txtAnnII5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnII5.Size = New System.Drawing.Size(498, 44)
        Me.txtAnnII5.TabIndex = 21
        '
        'txtAnnII4
        '
        Me.txtAnnII4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnII4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnII4.Location = New System.Drawing.Point(905, 240)
        Me.txtAnnII4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnII4.Multiline = True
        Me.txtAnnII4.Name = "txtAnnII4"
        Me.txtAnnII4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnII4.Size = New System.Drawing.Size(498, 44)
        Me.txtAnnII4.TabIndex = 20
        '
        'txtAnnII3
        '
        Me.txtAnnII3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnII3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnII3.Location = New System.Drawing.Point(905, 194)
        Me.txtAnnII3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnII3.Multiline = True
        Me.txtAnnII3.Name = "txtAnnII3"
        Me.txtAnnII3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnII3.Size = New System.Drawing.Size(498, 44)
        Me.txtAnnII3.TabIndex = 19
        '
        'txtAnnII2
        '
        Me.txtAnnII2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnII2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnII2.Location = New System.Drawing.Point(905, 132)
        Me.txtAnnII2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnII2.Multiline = True
        Me.txtAnnII2.Name = "txtAnnII2"
        Me.txtAnnII2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnII2.Size = New System.Drawing.Size(498, 44)
        Me.txtAnnII2.TabIndex = 18
        '
        'txtAnnII1
        '
        Me.txtAnnII1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnII1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnII1.Location = New System.Drawing.Point(905, 64)
        Me.txtAnnII1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAnnII1.Multiline = True
        Me.txtAnnII1.Name = "txtAnnII1"
        Me.txtAnnII1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAnnII1.Size = New System.Drawing.Size(498, 44)
        Me.txtAnnII1.TabIndex = 17
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(25, 480)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(296, 20)
        Me.Label33.TabIndex = 8
        Me.Label33.Text = "*Strike out whichever is not applicable."
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(25, 377)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(875, 39)
        Me.Label32.TabIndex = 7
        Me.Label32.Text = resources.GetString("Label32.Text")
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(25, 423)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(875, 39)
        Me.Label31.TabIndex = 6
        Me.Label31.Text = "8. Whether the income or property of the * trust/institution was used or applied d" & _
    "uring the previous year for the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    benefit of any such person in any other manner? If so, give details"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(25, 331)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(875, 39)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = resources.GetString("Label30.Text")
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(25, 240)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(875, 39)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = resources.GetString("Label29.Text")
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(25, 286)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(875, 39)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = resources.GetString("Label28.Text")
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(25, 194)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(875, 39)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "3. Whether any payment was made to any such person during the previous  year by wa" & _
    "y of salary, allowance" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    or otherwise? If so, give details"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(25, 132)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(875, 59)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = resources.GetString("Label26.Text")
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(25, 64)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(875, 59)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = resources.GetString("Label25.Text")
        '
        'grpAnnexureIII
        '
        Me.grpAnnexureIII.BackColor = System.Drawing.Color.Transparent
        Me.grpAnnexureIII.Controls.Add(Me.sprAnn3)
        Me.grpAnnexureIII.Controls.Add(Me.Label34)
        Me.grpAnnexureIII.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAnnexureIII.Location = New System.Drawing.Point(20, 202)
        Me.grpAnnexureIII.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpAnnexureIII.Name = "grpAnnexureIII"
        Me.grpAnnexureIII.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpAnnexureIII.Size = New System.Drawing.Size(123, 23)
        Me.grpAnnexureIII.TabIndex = 453
        Me.grpAnnexureIII.TabStop = False
        Me.grpAnnexureIII.Text = "Annexure III"
        Me.grpAnnexureIII.Visible = False
        '
        'sprAnn3
        '
        Me.sprAnn3.About = "3.0.2004.2005"
        Me.sprAnn3.AccessibleDescription = "sprAnn3, Sheet1, Row 0, Column 0, "
        Me.sprAnn3.BackColor = System.Drawing.Color.Transparent
        Me.sprAnn3.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprAnn3.EditModeReplace = True
        Me.sprAnn3.Location = New System.Drawing.Point(28, 73)
        Me.sprAnn3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprAnn3.Name = "sprAnn3"
        Me.sprAnn3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprAnn3.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprAnn3_Sheet1})
        Me.sprAnn3.Size = New System.Drawing.Size(1224, 370)
        Me.sprAnn3.TabIndex = 456
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprAnn3.TextTipAppearance = TipAppearance1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreviewPrintSheetToolStripMenuItem, Me.DeleteRowToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(203, 52)
        '
        'PreviewPrintSheetToolStripMenuItem
        '
        Me.PreviewPrintSheetToolStripMenuItem.Name = "PreviewPrintSheetToolStripMenuItem"
        Me.PreviewPrintSheetToolStripMenuItem.Size = New System.Drawing.Size(202, 24)
        Me.PreviewPrintSheetToolStripMenuItem.Text = "Preview/PrintSheet"
        '
        'DeleteRowToolStripMenuItem
        '
        Me.DeleteRowToolStripMenuItem.Name = "DeleteRowToolStripMenuItem"
        Me.DeleteRowToolStripMenuItem.Size = New System.Drawing.Size(202, 24)
        Me.DeleteRowToolStripMenuItem.Text = "Delete Row"
        '
        'sprAnn3_Sheet1
        '
        Me.sprAnn3_Sheet1.Reset()
        Me.sprAnn3_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprAnn3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprAnn3_Sheet1.ColumnCount = 6
        Me.sprAnn3_Sheet1.RowCount = 5
        Me.sprAnn3_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprAnn3_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name and address of the concern"
        Me.sprAnn3_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Where the concern is the company,number and class of shaires held"
        Me.sprAnn3_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Nominal value of the investment"
        Me.sprAnn3_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Income from the investment"
        Me.sprAnn3_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Whether the amount in col,4 exceeded 5 percent  of the capital of the concern dur" & _
    "ing  the pre. year.Yes/No"
        Me.sprAnn3_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnn3_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprAnn3_Sheet1.ColumnHeader.Rows.Get(0).Height = 88.0!
        Me.sprAnn3_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprAnn3_Sheet1.Columns.Get(0).Visible = False
        Me.sprAnn3_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprAnn3_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprAnn3_Sheet1.Columns.Get(1).Label = "Name and address of the concern"
        Me.sprAnn3_Sheet1.Columns.Get(1).Width = 255.0!
        Me.sprAnn3_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprAnn3_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprAnn3_Sheet1.Columns.Get(2).Label = "Where the concern is the company,number and class of shaires held"
        Me.sprAnn3_Sheet1.Columns.Get(2).Width = 146.0!
        Me.sprAnn3_Sheet1.Columns.Get(3).CellType = NumberCellType1
        Me.sprAnn3_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprAnn3_Sheet1.Columns.Get(3).Label = "Nominal value of the investment"
        Me.sprAnn3_Sheet1.Columns.Get(3).Width = 124.0!
        Me.sprAnn3_Sheet1.Columns.Get(4).CellType = NumberCellType2
        Me.sprAnn3_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprAnn3_Sheet1.Columns.Get(4).Label = "Income from the investment"
        Me.sprAnn3_Sheet1.Columns.Get(4).Width = 167.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType1.Items = New String() {"Yes", "No"}
        Me.sprAnn3_Sheet1.Columns.Get(5).CellType = ComboBoxCellType1
        Me.sprAnn3_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprAnn3_Sheet1.Columns.Get(5).Label = "Whether the amount in col,4 exceeded 5 percent  of the capital of the concern dur" & _
    "ing  the pre. year.Yes/No"
        Me.sprAnn3_Sheet1.Columns.Get(5).Width = 171.0!
        Me.sprAnn3_Sheet1.DataAutoCellTypes = False
        Me.sprAnn3_Sheet1.DataAutoHeadings = False
        Me.sprAnn3_Sheet1.DataAutoSizeColumns = False
        Me.sprAnn3_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        CType(Me.sprAnn3_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprAnn3_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnn3_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprAnn3_Sheet1.Rows.Get(0).Height = 36.0!
        Me.sprAnn3_Sheet1.Rows.Get(1).Height = 33.0!
        Me.sprAnn3_Sheet1.Rows.Get(2).Height = 34.0!
        Me.sprAnn3_Sheet1.Rows.Get(3).Height = 37.0!
        Me.sprAnn3_Sheet1.Rows.Get(4).Height = 32.0!
        Me.sprAnn3_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprAnn3_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprAnn3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(308, 31)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(534, 18)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "REFERRED TO IN SECTION 13(3) HAVE A SUBSTANTIAL INTEREST"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(491, 738)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(11, 10)
        Me.Button4.TabIndex = 455
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'frmForm10B
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1466, 1043)
        Me.Controls.Add(Me.grpAnnexureI)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.grpAnnexureIII)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpAnnexureII)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmForm10B"
        Me.Text = "Form 10B"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpAnnexureI.ResumeLayout(False)
        Me.grpAnnexureI.PerformLayout()
        Me.grpAnnexureII.ResumeLayout(False)
        Me.grpAnnexureII.PerformLayout()
        Me.grpAnnexureIII.ResumeLayout(False)
        Me.grpAnnexureIII.PerformLayout()
        CType(Me.sprAnn3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprAnn3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents mskDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radMain As System.Windows.Forms.RadioButton
    Friend WithEvents radAnnexureII As System.Windows.Forms.RadioButton
    Friend WithEvents grpAnnexureIII As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents radAnnexureIII As System.Windows.Forms.RadioButton
    Friend WithEvents radAnnexureI As System.Windows.Forms.RadioButton
    Friend WithEvents grpAnnexureII As System.Windows.Forms.GroupBox
    Friend WithEvents txtAnnII8 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnII7 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnII6 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnII5 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnII4 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnII3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnII2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnII1 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents grpAnnexureI As System.Windows.Forms.GroupBox
    Friend WithEvents txtAnnexureI8c As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtAnnexureI8b As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnexureI8a As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnexureI7 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnexureI6 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtAnnexureI5 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnexureI4 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnexureI3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnnexureI2 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtAnnexureI1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents sprAnn3 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprAnn3_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprInvestment As FarPoint.Win.Spread.FpSpread
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PreviewPrintSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
