<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSheetPrintSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSheetPrintSettings))
        Me.btnPrintCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLeftMargin = New System.Windows.Forms.TextBox()
        Me.txtTopMargin = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optPotrate = New System.Windows.Forms.RadioButton()
        Me.optLandScape = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboPaperSize = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboPrinter = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtPaperHeight = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPaperWidth = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.grpCustomSetting = New System.Windows.Forms.GroupBox()
        Me.txtPageTo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.optPageRange = New System.Windows.Forms.RadioButton()
        Me.optAllPages = New System.Windows.Forms.RadioButton()
        Me.txtPageFrom = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkUseAutoSetting = New System.Windows.Forms.CheckBox()
        Me.btnAdvancedSettings = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.sprPreview = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprPreview_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cboFontSize = New System.Windows.Forms.ComboBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.cboFontList = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnBold = New System.Windows.Forms.Button()
        Me.rtxtSheetBelowText = New System.Windows.Forms.RichTextBox()
        Me.chkDonotPrintDefaultFootter = New System.Windows.Forms.CheckBox()
        Me.chkDoNotPrintDefaultHeder = New System.Windows.Forms.CheckBox()
        Me.rtxtSheetAboveText = New System.Windows.Forms.RichTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpCustomSetting.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.sprPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprPreview_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnPrintCancel
        '
        Me.btnPrintCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnPrintCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrintCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintCancel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPrintCancel.Location = New System.Drawing.Point(303, 278)
        Me.btnPrintCancel.Name = "btnPrintCancel"
        Me.btnPrintCancel.Size = New System.Drawing.Size(61, 25)
        Me.btnPrintCancel.TabIndex = 34
        Me.btnPrintCancel.Text = "Cancel"
        Me.btnPrintCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtLeftMargin)
        Me.GroupBox1.Controls.Add(Me.txtTopMargin)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(194, 108)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(170, 61)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Margin Settings (in mm)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 15)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Left"
        '
        'txtLeftMargin
        '
        Me.txtLeftMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeftMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeftMargin.Location = New System.Drawing.Point(38, 26)
        Me.txtLeftMargin.Name = "txtLeftMargin"
        Me.txtLeftMargin.Size = New System.Drawing.Size(38, 21)
        Me.txtLeftMargin.TabIndex = 18
        '
        'txtTopMargin
        '
        Me.txtTopMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTopMargin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTopMargin.Location = New System.Drawing.Point(116, 26)
        Me.txtTopMargin.Name = "txtTopMargin"
        Me.txtTopMargin.Size = New System.Drawing.Size(38, 21)
        Me.txtTopMargin.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(82, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 15)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Top"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.optPotrate)
        Me.GroupBox3.Controls.Add(Me.optLandScape)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(3, 107)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(189, 62)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Paper Orientation"
        '
        'optPotrate
        '
        Me.optPotrate.AutoSize = True
        Me.optPotrate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optPotrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPotrate.ForeColor = System.Drawing.Color.Black
        Me.optPotrate.Location = New System.Drawing.Point(12, 25)
        Me.optPotrate.Name = "optPotrate"
        Me.optPotrate.Size = New System.Drawing.Size(63, 19)
        Me.optPotrate.TabIndex = 22
        Me.optPotrate.Text = "Potrate"
        Me.optPotrate.UseVisualStyleBackColor = True
        '
        'optLandScape
        '
        Me.optLandScape.AutoSize = True
        Me.optLandScape.Checked = True
        Me.optLandScape.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optLandScape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLandScape.ForeColor = System.Drawing.Color.Black
        Me.optLandScape.Location = New System.Drawing.Point(92, 26)
        Me.optLandScape.Name = "optLandScape"
        Me.optLandScape.Size = New System.Drawing.Size(85, 19)
        Me.optLandScape.TabIndex = 23
        Me.optLandScape.TabStop = True
        Me.optLandScape.Text = "Landscape"
        Me.optLandScape.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.cboPaperSize)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.cboPrinter)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtPaperHeight)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtPaperWidth)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(361, 107)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Printer"
        '
        'cboPaperSize
        '
        Me.cboPaperSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaperSize.FormattingEnabled = True
        Me.cboPaperSize.Location = New System.Drawing.Point(84, 43)
        Me.cboPaperSize.Name = "cboPaperSize"
        Me.cboPaperSize.Size = New System.Drawing.Size(230, 21)
        Me.cboPaperSize.TabIndex = 23
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(20, 45)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 15)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "Paper"
        '
        'cboPrinter
        '
        Me.cboPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinter.FormattingEnabled = True
        Me.cboPrinter.Location = New System.Drawing.Point(84, 19)
        Me.cboPrinter.Name = "cboPrinter"
        Me.cboPrinter.Size = New System.Drawing.Size(230, 21)
        Me.cboPrinter.TabIndex = 21
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(20, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 15)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Name"
        '
        'txtPaperHeight
        '
        Me.txtPaperHeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPaperHeight.Location = New System.Drawing.Point(258, 67)
        Me.txtPaperHeight.Name = "txtPaperHeight"
        Me.txtPaperHeight.Size = New System.Drawing.Size(53, 20)
        Me.txtPaperHeight.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(212, 69)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 15)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Height"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(113, 69)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 15)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Width"
        '
        'txtPaperWidth
        '
        Me.txtPaperWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPaperWidth.Location = New System.Drawing.Point(156, 67)
        Me.txtPaperWidth.Name = "txtPaperWidth"
        Me.txtPaperWidth.Size = New System.Drawing.Size(53, 20)
        Me.txtPaperWidth.TabIndex = 14
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.Color.Transparent
        Me.cmdOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.ForeColor = System.Drawing.Color.BlueViolet
        Me.cmdOk.Location = New System.Drawing.Point(243, 278)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(57, 25)
        Me.cmdOk.TabIndex = 30
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'grpCustomSetting
        '
        Me.grpCustomSetting.BackColor = System.Drawing.Color.Transparent
        Me.grpCustomSetting.Controls.Add(Me.txtPageTo)
        Me.grpCustomSetting.Controls.Add(Me.Label7)
        Me.grpCustomSetting.Controls.Add(Me.optPageRange)
        Me.grpCustomSetting.Controls.Add(Me.optAllPages)
        Me.grpCustomSetting.Controls.Add(Me.txtPageFrom)
        Me.grpCustomSetting.Controls.Add(Me.Label5)
        Me.grpCustomSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCustomSetting.ForeColor = System.Drawing.Color.Black
        Me.grpCustomSetting.Location = New System.Drawing.Point(3, 167)
        Me.grpCustomSetting.Name = "grpCustomSetting"
        Me.grpCustomSetting.Size = New System.Drawing.Size(361, 77)
        Me.grpCustomSetting.TabIndex = 29
        Me.grpCustomSetting.TabStop = False
        Me.grpCustomSetting.Text = "Print Range"
        '
        'txtPageTo
        '
        Me.txtPageTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPageTo.Location = New System.Drawing.Point(258, 44)
        Me.txtPageTo.Name = "txtPageTo"
        Me.txtPageTo.Size = New System.Drawing.Size(31, 20)
        Me.txtPageTo.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(212, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 15)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "To"
        '
        'optPageRange
        '
        Me.optPageRange.AutoSize = True
        Me.optPageRange.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optPageRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPageRange.Location = New System.Drawing.Point(13, 44)
        Me.optPageRange.Name = "optPageRange"
        Me.optPageRange.Size = New System.Drawing.Size(94, 17)
        Me.optPageRange.TabIndex = 12
        Me.optPageRange.Text = "Page Range"
        Me.optPageRange.UseVisualStyleBackColor = True
        '
        'optAllPages
        '
        Me.optAllPages.AutoSize = True
        Me.optAllPages.Checked = True
        Me.optAllPages.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optAllPages.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAllPages.Location = New System.Drawing.Point(13, 21)
        Me.optAllPages.Name = "optAllPages"
        Me.optAllPages.Size = New System.Drawing.Size(77, 17)
        Me.optAllPages.TabIndex = 11
        Me.optAllPages.TabStop = True
        Me.optAllPages.Text = "All Pages"
        Me.optAllPages.UseVisualStyleBackColor = True
        '
        'txtPageFrom
        '
        Me.txtPageFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPageFrom.Location = New System.Drawing.Point(156, 44)
        Me.txtPageFrom.Name = "txtPageFrom"
        Me.txtPageFrom.Size = New System.Drawing.Size(28, 20)
        Me.txtPageFrom.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(113, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "From"
        '
        'chkUseAutoSetting
        '
        Me.chkUseAutoSetting.AutoSize = True
        Me.chkUseAutoSetting.BackColor = System.Drawing.Color.Transparent
        Me.chkUseAutoSetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUseAutoSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseAutoSetting.ForeColor = System.Drawing.Color.Black
        Me.chkUseAutoSetting.Location = New System.Drawing.Point(4, 246)
        Me.chkUseAutoSetting.Name = "chkUseAutoSetting"
        Me.chkUseAutoSetting.Size = New System.Drawing.Size(125, 17)
        Me.chkUseAutoSetting.TabIndex = 28
        Me.chkUseAutoSetting.Text = "Use Auto Settings"
        Me.chkUseAutoSetting.UseVisualStyleBackColor = False
        '
        'btnAdvancedSettings
        '
        Me.btnAdvancedSettings.BackColor = System.Drawing.Color.Transparent
        Me.btnAdvancedSettings.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAdvancedSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdvancedSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdvancedSettings.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnAdvancedSettings.Location = New System.Drawing.Point(4, 278)
        Me.btnAdvancedSettings.Name = "btnAdvancedSettings"
        Me.btnAdvancedSettings.Size = New System.Drawing.Size(89, 25)
        Me.btnAdvancedSettings.TabIndex = 35
        Me.btnAdvancedSettings.Text = "Advance >>"
        Me.btnAdvancedSettings.UseVisualStyleBackColor = False
        Me.btnAdvancedSettings.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.sprPreview)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Controls.Add(Me.CheckBox4)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.Controls.Add(Me.cboFontSize)
        Me.GroupBox4.Controls.Add(Me.CheckBox3)
        Me.GroupBox4.Controls.Add(Me.cboFontList)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.btnBold)
        Me.GroupBox4.Controls.Add(Me.rtxtSheetBelowText)
        Me.GroupBox4.Controls.Add(Me.chkDonotPrintDefaultFootter)
        Me.GroupBox4.Controls.Add(Me.chkDoNotPrintDefaultHeder)
        Me.GroupBox4.Controls.Add(Me.rtxtSheetAboveText)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 322)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(528, 154)
        Me.GroupBox4.TabIndex = 36
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Advance Options"
        '
        'sprPreview
        '
        Me.sprPreview.About = "3.0.2004.2005"
        Me.sprPreview.AccessibleDescription = "sprPreview, Sheet1, Row 0, Column 0, "
        Me.sprPreview.BackColor = System.Drawing.Color.Transparent
        Me.sprPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprPreview.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprPreview.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprPreview.Location = New System.Drawing.Point(13, 41)
        Me.sprPreview.Name = "sprPreview"
        Me.sprPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPreview.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPreview_Sheet1})
        Me.sprPreview.Size = New System.Drawing.Size(510, 329)
        Me.sprPreview.TabIndex = 40
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPreview.TextTipAppearance = TipAppearance1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertRowsToolStripMenuItem, Me.DeleteRowsToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(126, 48)
        '
        'InsertRowsToolStripMenuItem
        '
        Me.InsertRowsToolStripMenuItem.Name = "InsertRowsToolStripMenuItem"
        Me.InsertRowsToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.InsertRowsToolStripMenuItem.Text = "Insert...."
        '
        'DeleteRowsToolStripMenuItem
        '
        Me.DeleteRowsToolStripMenuItem.Name = "DeleteRowsToolStripMenuItem"
        Me.DeleteRowsToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.DeleteRowsToolStripMenuItem.Text = "Delete....."
        '
        'sprPreview_Sheet1
        '
        Me.sprPreview_Sheet1.Reset()
        Me.sprPreview_Sheet1.SheetName = "Sheet1"
        Me.sprPreview_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPreview_Sheet1.ColumnCount = 1
        Me.sprPreview_Sheet1.RowCount = 5
        Me.sprPreview_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPreview_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPreview_Sheet1.Columns.Get(0).Width = 429.0!
        Me.sprPreview_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprPreview_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPreview_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPreview_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprPreview_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPreview_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.BlueViolet
        Me.Button1.Location = New System.Drawing.Point(247, 353)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 25)
        Me.Button1.TabIndex = 39
        Me.Button1.Text = "Preview"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBox4.Location = New System.Drawing.Point(17, 346)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(228, 17)
        Me.CheckBox4.TabIndex = 38
        Me.CheckBox4.Text = "Always place Sheet in Center  (Horizontally)"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(14, 43)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(341, 2)
        Me.Label12.TabIndex = 37
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(311, 18)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(23, 21)
        Me.Button4.TabIndex = 36
        Me.Button4.Text = "&U"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(284, 18)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(23, 21)
        Me.Button3.TabIndex = 35
        Me.Button3.Text = "&I"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'cboFontSize
        '
        Me.cboFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontSize.FormattingEnabled = True
        Me.cboFontSize.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24"})
        Me.cboFontSize.Location = New System.Drawing.Point(206, 18)
        Me.cboFontSize.Name = "cboFontSize"
        Me.cboFontSize.Size = New System.Drawing.Size(45, 21)
        Me.cboFontSize.TabIndex = 34
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBox3.Location = New System.Drawing.Point(17, 323)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(228, 17)
        Me.CheckBox3.TabIndex = 33
        Me.CheckBox3.Text = "Always place Sheet in Center  (Horizontally)"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'cboFontList
        '
        Me.cboFontList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontList.FormattingEnabled = True
        Me.cboFontList.Location = New System.Drawing.Point(45, 18)
        Me.cboFontList.Name = "cboFontList"
        Me.cboFontList.Size = New System.Drawing.Size(160, 21)
        Me.cboFontList.TabIndex = 32
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(11, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 15)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Font"
        '
        'btnBold
        '
        Me.btnBold.Location = New System.Drawing.Point(257, 18)
        Me.btnBold.Name = "btnBold"
        Me.btnBold.Size = New System.Drawing.Size(23, 21)
        Me.btnBold.TabIndex = 30
        Me.btnBold.Text = "&B"
        Me.btnBold.UseVisualStyleBackColor = True
        '
        'rtxtSheetBelowText
        '
        Me.rtxtSheetBelowText.Location = New System.Drawing.Point(17, 184)
        Me.rtxtSheetBelowText.Name = "rtxtSheetBelowText"
        Me.rtxtSheetBelowText.Size = New System.Drawing.Size(322, 96)
        Me.rtxtSheetBelowText.TabIndex = 28
        Me.rtxtSheetBelowText.Text = ""
        '
        'chkDonotPrintDefaultFootter
        '
        Me.chkDonotPrintDefaultFootter.AutoSize = True
        Me.chkDonotPrintDefaultFootter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkDonotPrintDefaultFootter.Location = New System.Drawing.Point(17, 305)
        Me.chkDonotPrintDefaultFootter.Name = "chkDonotPrintDefaultFootter"
        Me.chkDonotPrintDefaultFootter.Size = New System.Drawing.Size(153, 17)
        Me.chkDonotPrintDefaultFootter.TabIndex = 29
        Me.chkDonotPrintDefaultFootter.Text = "Do not Print Default Footer."
        Me.chkDonotPrintDefaultFootter.UseVisualStyleBackColor = True
        '
        'chkDoNotPrintDefaultHeder
        '
        Me.chkDoNotPrintDefaultHeder.AutoSize = True
        Me.chkDoNotPrintDefaultHeder.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkDoNotPrintDefaultHeder.Location = New System.Drawing.Point(17, 286)
        Me.chkDoNotPrintDefaultHeder.Name = "chkDoNotPrintDefaultHeder"
        Me.chkDoNotPrintDefaultHeder.Size = New System.Drawing.Size(148, 17)
        Me.chkDoNotPrintDefaultHeder.TabIndex = 28
        Me.chkDoNotPrintDefaultHeder.Text = "Do not print Default Heder"
        Me.chkDoNotPrintDefaultHeder.UseVisualStyleBackColor = True
        '
        'rtxtSheetAboveText
        '
        Me.rtxtSheetAboveText.Location = New System.Drawing.Point(14, 66)
        Me.rtxtSheetAboveText.Name = "rtxtSheetAboveText"
        Me.rtxtSheetAboveText.Size = New System.Drawing.Size(322, 96)
        Me.rtxtSheetAboveText.TabIndex = 27
        Me.rtxtSheetAboveText.Text = ""
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(10, 164)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 15)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Text to be printed below sheet"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(10, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(172, 15)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Text to be printed above Sheet"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 15)
        Me.Label2.TabIndex = 24
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 15)
        Me.Label1.TabIndex = 23
        '
        'frmSheetPrintSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 308)
        Me.Controls.Add(Me.btnAdvancedSettings)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnPrintCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.grpCustomSetting)
        Me.Controls.Add(Me.chkUseAutoSetting)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSheetPrintSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Settings."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grpCustomSetting.ResumeLayout(False)
        Me.grpCustomSetting.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.sprPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.sprPreview_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnPrintCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLeftMargin As System.Windows.Forms.TextBox
    Friend WithEvents txtTopMargin As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optPotrate As System.Windows.Forms.RadioButton
    Friend WithEvents optLandScape As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtPaperHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPaperWidth As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents grpCustomSetting As System.Windows.Forms.GroupBox
    Friend WithEvents txtPageTo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents optPageRange As System.Windows.Forms.RadioButton
    Friend WithEvents optAllPages As System.Windows.Forms.RadioButton
    Friend WithEvents txtPageFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkUseAutoSetting As System.Windows.Forms.CheckBox
    Friend WithEvents cboPaperSize As System.Windows.Forms.ComboBox
    Friend WithEvents btnAdvancedSettings As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkDonotPrintDefaultFootter As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoNotPrintDefaultHeder As System.Windows.Forms.CheckBox
    Friend WithEvents rtxtSheetAboveText As System.Windows.Forms.RichTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rtxtSheetBelowText As System.Windows.Forms.RichTextBox
    Friend WithEvents cboFontList As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnBold As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cboFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents sprPreview As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPreview_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents InsertRowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteRowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
