Partial Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm144_NonSalaryNonResidence))
        Dim IconCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.sprCustomize_Sheet1.Cells.Get(12, 1).Value = "393(2)[10]"
        Me.sprCustomize_Sheet1.Cells.Get(12, 2).Value = "Income from specified Mutual Fund units / specified company"
        Me.sprCustomize_Sheet1.Cells.Get(12, 3).Value = "1050"
        Me.sprCustomize_Sheet1.Cells.Get(13, 1).Value = "393(2)[11]"
        Me.sprCustomize_Sheet1.Cells.Get(13, 2).Value = "Income in respect of units u/s 208"
        Me.sprCustomize_Sheet1.Cells.Get(13, 3).Value = "1051"
        Me.sprCustomize_Sheet1.Cells.Get(14, 1).Value = "393(2)[12]"
        Me.sprCustomize_Sheet1.Cells.Get(14, 2).Value = "Long-term capital gains on transfer of units u/s 208"
        Me.sprCustomize_Sheet1.Cells.Get(14, 3).Value = "1052"
        Me.sprCustomize_Sheet1.Cells.Get(15, 1).Value = "393(2)[13]"
        Me.sprCustomize_Sheet1.Cells.Get(15, 2).Value = "Interest / dividend on bonds or GDR u/s 209"
        Me.sprCustomize_Sheet1.Cells.Get(15, 3).Value = "1053"
        Me.sprCustomize_Sheet1.Cells.Get(16, 1).Value = "393(2)[14]"
        Me.sprCustomize_Sheet1.Cells.Get(16, 2).Value = "LTCG on transfer of bonds or GDR u/s 209"
        Me.sprCustomize_Sheet1.Cells.Get(16, 3).Value = "1054"
        Me.sprCustomize_Sheet1.Cells.Get(17, 1).Value = "393(2)[15]"
        Me.sprCustomize_Sheet1.Cells.Get(17, 2).Value = "Income in respect of securities u/s 210(1)"
        Me.sprCustomize_Sheet1.Cells.Get(17, 3).Value = "1055"
        Me.sprCustomize_Sheet1.Cells.Get(18, 1).Value = "393(2)[16]"
        Me.sprCustomize_Sheet1.Cells.Get(18, 2).Value = "Income in respect of securities u/s 210(1)"
        Me.sprCustomize_Sheet1.Cells.Get(18, 3).Value = "1056"
        Me.sprCustomize_Sheet1.Cells.Get(19, 1).Value = "393(2)[17]"
        Me.sprCustomize_Sheet1.Cells.Get(19, 2).Value = "Other interest or sum (other than salaries)"
        Me.sprCustomize_Sheet1.Cells.Get(19, 3).Value = "1057"
        Me.sprCustomize_Sheet1.Cells.Get(20, 1).Value = "393(3)[1]"
        Me.sprCustomize_Sheet1.Cells.Get(20, 2).Value = "Winnings from lottery, crossword, card game, gambling, betting (other than online game)"
        Me.sprCustomize_Sheet1.Cells.Get(20, 3).Value = "1058"
        Me.sprCustomize_Sheet1.Cells.Get(21, 1).Value = "393(3)[1 Note 2]"
        Me.sprCustomize_Sheet1.Cells.Get(21, 2).Value = "Winnings (in kind/insufficient cash with tax paid before release)"
        Me.sprCustomize_Sheet1.Cells.Get(21, 3).Value = "1059"
        Me.sprCustomize_Sheet1.Cells.Get(22, 1).Value = "393(3)[2]"
        Me.sprCustomize_Sheet1.Cells.Get(22, 2).Value = "Winnings from online game"
        Me.sprCustomize_Sheet1.Cells.Get(22, 3).Value = "1060"
        Me.sprCustomize_Sheet1.Cells.Get(23, 1).Value = "393(3)[2 Note 2]"
        Me.sprCustomize_Sheet1.Cells.Get(23, 2).Value = "Online game winnings (in kind/insufficient cash with tax paid before release)"
        Me.sprCustomize_Sheet1.Cells.Get(23, 3).Value = "1061"
        Me.sprCustomize_Sheet1.Cells.Get(24, 1).Value = "393(3)[3]"
        Me.sprCustomize_Sheet1.Cells.Get(24, 2).Value = "Winnings from horse race"
        Me.sprCustomize_Sheet1.Cells.Get(24, 3).Value = "1062"
        Me.sprCustomize_Sheet1.Cells.Get(25, 1).Value = "393(3)[4]"
        Me.sprCustomize_Sheet1.Cells.Get(25, 2).Value = "Commission/remuneration/prize on lottery tickets"
        Me.sprCustomize_Sheet1.Cells.Get(25, 3).Value = "1063"
        Me.sprCustomize_Sheet1.Cells.Get(26, 1).Value = "393(3)[5.D(a)]"
        Me.sprCustomize_Sheet1.Cells.Get(26, 2).Value = "Cash payment by bank/post office/co-op society to co-op society"
        Me.sprCustomize_Sheet1.Cells.Get(26, 3).Value = "1064"
        Me.sprCustomize_Sheet1.Cells.Get(27, 1).Value = "393(3)[5.D(b)]"
        Me.sprCustomize_Sheet1.Cells.Get(27, 2).Value = "Cash payment by bank/post office/co-op society to other persons"
        Me.sprCustomize_Sheet1.Cells.Get(27, 3).Value = "1065"
        Me.sprCustomize_Sheet1.Cells.Get(28, 1).Value = "393(3)[6]"
        Me.sprCustomize_Sheet1.Cells.Get(28, 2).Value = "Amount referred to in section 80CCA(2)(a)"
        Me.sprCustomize_Sheet1.Cells.Get(28, 3).Value = "1066"
        Me.sprCustomize_Sheet1.Cells.Get(29, 1).Value = "393(3)[7]"
        Me.sprCustomize_Sheet1.Cells.Get(29, 2).Value = "Salary/commission/bonus/interest"
        Me.sprCustomize_Sheet1.Cells.Get(29, 3).Value = "1067"
        Me.sprCustomize_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Select"
        Me.sprCustomize_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Section"
        Me.sprCustomize_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Section Code for Return"
        Me.sprCustomize_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprCustomize_Sheet1.ColumnHeader.Rows.Get(0).Height = 38.0!
        IconCellType1.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        Me.sprCustomize_Sheet1.Columns.Get(0).CellType = IconCellType1
        Me.sprCustomize_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(0).Label = "Select"
        Me.sprCustomize_Sheet1.Columns.Get(0).Width = 63.0!
        Me.sprCustomize_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprCustomize_Sheet1.Columns.Get(1).Label = "Section"
        Me.sprCustomize_Sheet1.Columns.Get(1).Locked = True
        Me.sprCustomize_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(1).Width = 149.0!
        TextCellType1.MaxLength = 5000
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.sprCustomize_Sheet1.Columns.Get(2).CellType = TextCellType1
        Me.sprCustomize_Sheet1.Columns.Get(2).Locked = True
        Me.sprCustomize_Sheet1.Columns.Get(2).Width = 864.0!
        Me.sprCustomize_Sheet1.Columns.Get(3).CellType = TextCellType2
        Me.sprCustomize_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(3).Label = "Section Code for Return"
        Me.sprCustomize_Sheet1.Columns.Get(3).Locked = True
        Me.sprCustomize_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCustomize_Sheet1.Columns.Get(3).Width = 115.0!
        Me.sprCustomize_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black)
        Me.sprCustomize_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprCustomize_Sheet1.Protect = False
        CType(Me.sprCustomize_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprCustomize_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprCustomize_Sheet1.Rows.Get(0).Height = 40.0!
        Me.sprCustomize_Sheet1.Rows.Get(1).Height = 33.0!
        Me.sprCustomize_Sheet1.Rows.Get(2).Height = 33.0!
        Me.sprCustomize_Sheet1.Rows.Get(3).Height = 30.0!
        Me.sprCustomize_Sheet1.Rows.Get(4).Height = 27.0!
        Me.sprCustomize_Sheet1.Rows.Get(5).Height = 37.0!
        Me.sprCustomize_Sheet1.Rows.Get(6).Height = 36.0!
        Me.sprCustomize_Sheet1.Rows.Get(7).Height = 40.0!
        Me.sprCustomize_Sheet1.Rows.Get(8).Height = 37.0!
        Me.sprCustomize_Sheet1.Rows.Get(9).Height = 34.0!
        Me.sprCustomize_Sheet1.Rows.Get(10).Height = 42.0!
        Me.sprCustomize_Sheet1.Rows.Get(11).Height = 31.0!
        Me.sprCustomize_Sheet1.Rows.Get(12).Height = 30.0!
        Me.sprCustomize_Sheet1.Rows.Get(13).Height = 24.0!
        Me.sprCustomize_Sheet1.Rows.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCustomize_Sheet1.Rows.Get(14).Height = 39.0!
        Me.sprCustomize_Sheet1.Rows.Get(15).Height = 37.0!
        Me.sprCustomize_Sheet1.Rows.Get(16).Height = 33.0!
        Me.sprCustomize_Sheet1.Rows.Get(17).Height = 30.0!
        Me.sprCustomize_Sheet1.Rows.Get(18).Height = 34.0!
        Me.sprCustomize_Sheet1.Rows.Get(19).Height = 36.0!
        Me.sprCustomize_Sheet1.Rows.Get(20).Height = 36.0!
        Me.sprCustomize_Sheet1.Rows.Get(21).Height = 31.0!
        Me.sprCustomize_Sheet1.Rows.Get(22).Height = 38.0!
        Me.sprCustomize_Sheet1.Rows.Get(23).Height = 28.0!
        Me.sprCustomize_Sheet1.Rows.Get(24).Height = 30.0!
        Me.sprCustomize_Sheet1.Rows.Get(25).Height = 30.0!
        Me.sprCustomize_Sheet1.Rows.Get(26).Height = 35.0!
        Me.sprCustomize_Sheet1.Rows.Get(27).Height = 43.0!
        Me.sprCustomize_Sheet1.Rows.Get(28).Height = 31.0!
        Me.sprCustomize_Sheet1.Rows.Get(29).Height = 49.0!
        Me.sprCustomize_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprCustomize_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprCustomize_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black)
        Me.sprCustomize_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprCustomize_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.grpHelp.Controls.Add(Me.btnCloseHelp)
        Me.grpHelp.Controls.Add(Me.Label73)
        Me.grpHelp.Controls.Add(Me.Label72)
        Me.grpHelp.Controls.Add(Me.Label71)
        Me.grpHelp.Controls.Add(Me.Label70)
        Me.grpHelp.Controls.Add(Me.Label69)
        Me.grpHelp.Controls.Add(Me.Label68)
        Me.grpHelp.Controls.Add(Me.Label67)
        Me.grpHelp.Controls.Add(Me.Label66)
        Me.grpHelp.Controls.Add(Me.Label65)
        Me.grpHelp.Controls.Add(Me.Label64)
        Me.grpHelp.Controls.Add(Me.Label63)
        Me.grpHelp.Controls.Add(Me.Label17)
        Me.grpHelp.Controls.Add(Me.Label14)
        Me.grpHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpHelp.Location = New System.Drawing.Point(1430, 50)
        Me.grpHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.grpHelp.Name = "grpHelp"
        Me.grpHelp.Padding = New System.Windows.Forms.Padding(4)
        Me.grpHelp.Size = New System.Drawing.Size(60, 32)
        Me.grpHelp.TabIndex = 62
        Me.grpHelp.TabStop = False
        Me.grpHelp.Text = "Function Key Help"
        Me.grpHelp.Visible = False
        '
        'btnCloseHelp
        '
        Me.btnCloseHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseHelp.Image = CType(resources.GetObject("btnCloseHelp.Image"), System.Drawing.Image)
        Me.btnCloseHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCloseHelp.Location = New System.Drawing.Point(252, 495)
        Me.btnCloseHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCloseHelp.Name = "btnCloseHelp"
        Me.btnCloseHelp.Size = New System.Drawing.Size(97, 31)
        Me.btnCloseHelp.TabIndex = 39
        Me.btnCloseHelp.Text = "&Close "
        Me.btnCloseHelp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCloseHelp.UseVisualStyleBackColor = False
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.ForeColor = System.Drawing.Color.Maroon
        Me.Label73.Location = New System.Drawing.Point(36, 462)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(438, 17)
        Me.Label73.TabIndex = 12
        Me.Label73.Text = "Note : In Transaction Entry all Navigation is from Enter Key"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(35, 420)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(202, 17)
        Me.Label72.TabIndex = 11
        Me.Label72.Text = "F12  -  Customize Sections"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(35, 385)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(174, 17)
        Me.Label71.TabIndex = 10
        Me.Label71.Text = "F11  -  Open Form 16A"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(35, 351)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(174, 17)
        Me.Label70.TabIndex = 9
        Me.Label70.Text = "F10  -  Open Form 27A"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(35, 316)
        Me.Label69.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(249, 17)
        Me.Label69.TabIndex = 8
        Me.Label69.Text = "F9  -  Generate e-TDS (FVU) FIle"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(35, 282)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(212, 17)
        Me.Label68.TabIndex = 7
        Me.Label68.Text = "F8  -  Download Challan File"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(35, 247)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(360, 17)
        Me.Label67.TabIndex = 6
        Me.Label67.Text = "F7  -  Clear Transaction / New Transaction Entry"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(35, 213)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(449, 17)
        Me.Label66.TabIndex = 5
        Me.Label66.Text = "F6  -  Refresh / Reload All Transaction for Selected Criterion"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(35, 178)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(179, 17)
        Me.Label65.TabIndex = 4
        Me.Label65.Text = "F5  -  Save Transaction"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(35, 144)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(147, 17)
        Me.Label64.TabIndex = 3
        Me.Label64.Text = "F4  -  Save Challan"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(35, 110)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(168, 17)
        Me.Label63.TabIndex = 2
        Me.Label63.Text = "F3  -  Change Quarter"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(35, 75)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(237, 17)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "F2  -  Change Transaction Date"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(35, 41)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(150, 17)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "F1  -  Deductor Info" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'chkDeducteeListWithHiddenDeductee
        '
        Me.chkDeducteeListWithHiddenDeductee.AutoSize = True
        Me.chkDeducteeListWithHiddenDeductee.Location = New System.Drawing.Point(521, 37)
        Me.chkDeducteeListWithHiddenDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDeducteeListWithHiddenDeductee.Name = "chkDeducteeListWithHiddenDeductee"
        Me.chkDeducteeListWithHiddenDeductee.Size = New System.Drawing.Size(259, 21)
        Me.chkDeducteeListWithHiddenDeductee.TabIndex = 84
        Me.chkDeducteeListWithHiddenDeductee.Text = "Deductee List with Hidden Deductee"
        Me.chkDeducteeListWithHiddenDeductee.UseVisualStyleBackColor = True
        '
        'picViewReturn
        '
        Me.picViewReturn.BackgroundImage = CType(resources.GetObject("picViewReturn.BackgroundImage"), System.Drawing.Image)
        Me.picViewReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picViewReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picViewReturn.Location = New System.Drawing.Point(1088, 55)
        Me.picViewReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.picViewReturn.Name = "picViewReturn"
        Me.picViewReturn.Size = New System.Drawing.Size(39, 30)
        Me.picViewReturn.TabIndex = 79
        Me.picViewReturn.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picViewReturn, "View TDS Return Filed Details at e-Filing Portal")
        '
        'picUploadReturn
        '
        Me.picUploadReturn.BackgroundImage = CType(resources.GetObject("picUploadReturn.BackgroundImage"), System.Drawing.Image)
        Me.picUploadReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUploadReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picUploadReturn.Location = New System.Drawing.Point(1045, 55)
        Me.picUploadReturn.Margin = New System.Windows.Forms.Padding(4)
        Me.picUploadReturn.Name = "picUploadReturn"
        Me.picUploadReturn.Size = New System.Drawing.Size(39, 30)
        Me.picUploadReturn.TabIndex = 77
        Me.picUploadReturn.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picUploadReturn, "Upload TDS Statement at e-Filing Portal")
        '
        'btnReports
        '
        Me.btnReports.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReports.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReports.Location = New System.Drawing.Point(928, 55)
        Me.btnReports.Margin = New System.Windows.Forms.Padding(4)
        Me.btnReports.Name = "btnReports"
        Me.btnReports.Size = New System.Drawing.Size(72, 32)
        Me.btnReports.TabIndex = 76
        Me.btnReports.Text = "&Reports"
        Me.ToolTip1.SetToolTip(Me.btnReports, "This will show All Transaction having Payment Date between the Data Mention in Fr" &
        "om and To")
        Me.btnReports.UseVisualStyleBackColor = True
        '
        'btnViewData
        '
        Me.btnViewData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnViewData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewData.Location = New System.Drawing.Point(835, 55)
        Me.btnViewData.Margin = New System.Windows.Forms.Padding(4)
        Me.btnViewData.Name = "btnViewData"
        Me.btnViewData.Size = New System.Drawing.Size(92, 32)
        Me.btnViewData.TabIndex = 75
        Me.btnViewData.Text = "&View Data"
        Me.ToolTip1.SetToolTip(Me.btnViewData, "This will show All Transaction having Payment Date between the Data Mention in Fr" &
        "om and To")
        Me.btnViewData.UseVisualStyleBackColor = True
        '
        'mskPeriodTo
        '
        Me.mskPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.mskPeriodTo.Location = New System.Drawing.Point(725, 60)
        Me.mskPeriodTo.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodTo.Mask = "##/##/####"
        Me.mskPeriodTo.Name = "mskPeriodTo"
        Me.mskPeriodTo.Size = New System.Drawing.Size(109, 24)
        Me.mskPeriodTo.TabIndex = 74
        '
        'mskPeriodFrom
        '
        Me.mskPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPeriodFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.mskPeriodFrom.Location = New System.Drawing.Point(575, 60)
        Me.mskPeriodFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPeriodFrom.Mask = "##/##/####"
        Me.mskPeriodFrom.Name = "mskPeriodFrom"
        Me.mskPeriodFrom.Size = New System.Drawing.Size(109, 24)
        Me.mskPeriodFrom.TabIndex = 73
        '
        'Label88
        '
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.Purple
        Me.Label88.Location = New System.Drawing.Point(689, 60)
        Me.Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(33, 25)
        Me.Label88.TabIndex = 72
        Me.Label88.Text = "To"
        '
        'Label87
        '
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Purple
        Me.Label87.Location = New System.Drawing.Point(517, 62)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(67, 25)
        Me.Label87.TabIndex = 71
        Me.Label87.Text = "From"
        '
        'picMaster
        '
        Me.picMaster.BackgroundImage = Global.AldeTix.My.Resources.Resources.Salary
        Me.picMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picMaster.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMaster.Location = New System.Drawing.Point(1004, 55)
        Me.picMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.picMaster.Name = "picMaster"
        Me.picMaster.Size = New System.Drawing.Size(39, 30)
        Me.picMaster.TabIndex = 64
        Me.picMaster.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMaster, "Add New Deductee")
        '
        'grpAddDeductee
        '
        Me.grpAddDeductee.Controls.Add(Me.radNo)
        Me.grpAddDeductee.Controls.Add(Me.radYes)
        Me.grpAddDeductee.Controls.Add(Me.btnCancelDeductee)
        Me.grpAddDeductee.Controls.Add(Me.btnSaveDeductee)
        Me.grpAddDeductee.Controls.Add(Me.cboResStatus)
        Me.grpAddDeductee.Controls.Add(Me.txtDeducteeBranch)
        Me.grpAddDeductee.Controls.Add(Me.cboDeducteeStatus)
        Me.grpAddDeductee.Controls.Add(Me.txtDeducteePIN)
        Me.grpAddDeductee.Controls.Add(Me.txtAddress3)
        Me.grpAddDeductee.Controls.Add(Me.txtAddress2)
        Me.grpAddDeductee.Controls.Add(Me.txtAddress1)
        Me.grpAddDeductee.Controls.Add(Me.txtDeducteePAN)
        Me.grpAddDeductee.Controls.Add(Me.txtName)
        Me.grpAddDeductee.Controls.Add(Me.Label85)
        Me.grpAddDeductee.Controls.Add(Me.Label84)
        Me.grpAddDeductee.Controls.Add(Me.Label83)
        Me.grpAddDeductee.Controls.Add(Me.Label82)
        Me.grpAddDeductee.Controls.Add(Me.Label81)
        Me.grpAddDeductee.Controls.Add(Me.Label80)
        Me.grpAddDeductee.Controls.Add(Me.Label79)
        Me.grpAddDeductee.Controls.Add(Me.Label78)
        Me.grpAddDeductee.Controls.Add(Me.Label77)
        Me.grpAddDeductee.Controls.Add(Me.Label76)
        Me.grpAddDeductee.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAddDeductee.ForeColor = System.Drawing.Color.Maroon
        Me.grpAddDeductee.Location = New System.Drawing.Point(1386, 352)
        Me.grpAddDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAddDeductee.Name = "grpAddDeductee"
        Me.grpAddDeductee.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAddDeductee.Size = New System.Drawing.Size(159, 34)
        Me.grpAddDeductee.TabIndex = 63
        Me.grpAddDeductee.TabStop = False
        Me.grpAddDeductee.Text = "Add Deductee To Master"
        Me.grpAddDeductee.Visible = False
        '
        'radNo
        '
        Me.radNo.AutoSize = True
        Me.radNo.BackColor = System.Drawing.Color.LightPink
        Me.radNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radNo.Location = New System.Drawing.Point(308, 281)
        Me.radNo.Margin = New System.Windows.Forms.Padding(4)
        Me.radNo.Name = "radNo"
        Me.radNo.Size = New System.Drawing.Size(50, 22)
        Me.radNo.TabIndex = 24
        Me.radNo.TabStop = True
        Me.radNo.Text = "No"
        Me.radNo.UseVisualStyleBackColor = False
        Me.radNo.Visible = False
        '
        'radYes
        '
        Me.radYes.AutoSize = True
        Me.radYes.BackColor = System.Drawing.Color.PaleGreen
        Me.radYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radYes.Location = New System.Drawing.Point(215, 279)
        Me.radYes.Margin = New System.Windows.Forms.Padding(4)
        Me.radYes.Name = "radYes"
        Me.radYes.Size = New System.Drawing.Size(56, 22)
        Me.radYes.TabIndex = 23
        Me.radYes.TabStop = True
        Me.radYes.Text = "Yes"
        Me.radYes.UseVisualStyleBackColor = False
        Me.radYes.Visible = False
        '
        'btnCancelDeductee
        '
        Me.btnCancelDeductee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelDeductee.ForeColor = System.Drawing.Color.Black
        Me.btnCancelDeductee.Location = New System.Drawing.Point(371, 309)
        Me.btnCancelDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelDeductee.Name = "btnCancelDeductee"
        Me.btnCancelDeductee.Size = New System.Drawing.Size(155, 33)
        Me.btnCancelDeductee.TabIndex = 22
        Me.btnCancelDeductee.Text = "&Cancel"
        Me.btnCancelDeductee.UseVisualStyleBackColor = True
        '
        'btnSaveDeductee
        '
        Me.btnSaveDeductee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveDeductee.ForeColor = System.Drawing.Color.Black
        Me.btnSaveDeductee.Location = New System.Drawing.Point(215, 309)
        Me.btnSaveDeductee.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveDeductee.Name = "btnSaveDeductee"
        Me.btnSaveDeductee.Size = New System.Drawing.Size(155, 33)
        Me.btnSaveDeductee.TabIndex = 21
        Me.btnSaveDeductee.Text = "&Save"
        Me.btnSaveDeductee.UseVisualStyleBackColor = True
        '
        'cboResStatus
        '
        Me.cboResStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResStatus.FormattingEnabled = True
        Me.cboResStatus.Items.AddRange(New Object() {"Resident", "Non-Resident", "R-NOR"})
        Me.cboResStatus.Location = New System.Drawing.Point(213, 247)
        Me.cboResStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboResStatus.Name = "cboResStatus"
        Me.cboResStatus.Size = New System.Drawing.Size(551, 26)
        Me.cboResStatus.TabIndex = 19
        '
        'txtDeducteeBranch
        '
        Me.txtDeducteeBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteeBranch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDeducteeBranch.Location = New System.Drawing.Point(213, 220)
        Me.txtDeducteeBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeducteeBranch.MaxLength = 6
        Me.txtDeducteeBranch.Name = "txtDeducteeBranch"
        Me.txtDeducteeBranch.Size = New System.Drawing.Size(549, 24)
        Me.txtDeducteeBranch.TabIndex = 18
        '
        'cboDeducteeStatus
        '
        Me.cboDeducteeStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeducteeStatus.FormattingEnabled = True
        Me.cboDeducteeStatus.Items.AddRange(New Object() {"Individual", "HUF", "Firm", "Professional Firm", "Unregistered Firm", "AOP", "AOP (Trusts)", "BOI", "Artificial Juridical Person", "Co-operative Society", "Public Company", "Private Company", "Local Authority", "Limited Liability Firm", "Foreign Company"})
        Me.cboDeducteeStatus.Location = New System.Drawing.Point(213, 191)
        Me.cboDeducteeStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDeducteeStatus.Name = "cboDeducteeStatus"
        Me.cboDeducteeStatus.Size = New System.Drawing.Size(551, 26)
        Me.cboDeducteeStatus.TabIndex = 17
        '
        'txtDeducteePIN
        '
        Me.txtDeducteePIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteePIN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDeducteePIN.Location = New System.Drawing.Point(213, 162)
        Me.txtDeducteePIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeducteePIN.MaxLength = 6
        Me.txtDeducteePIN.Name = "txtDeducteePIN"
        Me.txtDeducteePIN.Size = New System.Drawing.Size(549, 24)
        Me.txtDeducteePIN.TabIndex = 16
        '
        'txtAddress3
        '
        Me.txtAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress3.Location = New System.Drawing.Point(213, 135)
        Me.txtAddress3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress3.MaxLength = 50
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.Size = New System.Drawing.Size(549, 24)
        Me.txtAddress3.TabIndex = 15
        '
        'txtAddress2
        '
        Me.txtAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress2.Location = New System.Drawing.Point(213, 108)
        Me.txtAddress2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress2.MaxLength = 50
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(549, 24)
        Me.txtAddress2.TabIndex = 14
        '
        'txtAddress1
        '
        Me.txtAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress1.Location = New System.Drawing.Point(213, 81)
        Me.txtAddress1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress1.MaxLength = 50
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(549, 24)
        Me.txtAddress1.TabIndex = 13
        '
        'txtDeducteePAN
        '
        Me.txtDeducteePAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeducteePAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDeducteePAN.Location = New System.Drawing.Point(213, 54)
        Me.txtDeducteePAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeducteePAN.MaxLength = 10
        Me.txtDeducteePAN.Name = "txtDeducteePAN"
        Me.txtDeducteePAN.Size = New System.Drawing.Size(549, 24)
        Me.txtDeducteePAN.TabIndex = 12
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Location = New System.Drawing.Point(213, 27)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(549, 24)
        Me.txtName.TabIndex = 11
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.Black
        Me.Label85.Location = New System.Drawing.Point(13, 279)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(185, 20)
        Me.Label85.TabIndex = 9
        Me.Label85.Text = "PAN Verification Status"
        Me.Label85.Visible = False
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Black
        Me.Label84.Location = New System.Drawing.Point(13, 251)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(145, 20)
        Me.Label84.TabIndex = 8
        Me.Label84.Text = "Residential Status"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Black
        Me.Label83.Location = New System.Drawing.Point(15, 223)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(63, 20)
        Me.Label83.TabIndex = 7
        Me.Label83.Text = "Branch"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Black
        Me.Label82.Location = New System.Drawing.Point(15, 194)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(57, 20)
        Me.Label82.TabIndex = 6
        Me.Label82.Text = "Status"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(13, 165)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(36, 20)
        Me.Label81.TabIndex = 5
        Me.Label81.Text = "PIN"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Location = New System.Drawing.Point(13, 138)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(80, 20)
        Me.Label80.TabIndex = 4
        Me.Label80.Text = "Address3"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(13, 111)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(80, 20)
        Me.Label79.TabIndex = 3
        Me.Label79.Text = "Address2"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Black
        Me.Label78.Location = New System.Drawing.Point(15, 84)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(80, 20)
        Me.Label78.TabIndex = 2
        Me.Label78.Text = "Address1"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Black
        Me.Label77.Location = New System.Drawing.Point(15, 57)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(43, 20)
        Me.Label77.TabIndex = 1
        Me.Label77.Text = "PAN"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Black
        Me.Label76.Location = New System.Drawing.Point(15, 30)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(130, 20)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Deductee Name"
        '
        'cboQuarter
        '
        Me.cboQuarter.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboQuarter.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboQuarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuarter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQuarter.FormattingEnabled = True
        Me.cboQuarter.Items.AddRange(New Object() {"All", "Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Location = New System.Drawing.Point(225, 7)
        Me.cboQuarter.Margin = New System.Windows.Forms.Padding(4)
        Me.cboQuarter.Name = "cboQuarter"
        Me.cboQuarter.Size = New System.Drawing.Size(63, 26)
        Me.cboQuarter.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Purple
        Me.Label3.Location = New System.Drawing.Point(151, 6)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 18)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Quarter"
        '
        'grpDeductorInfo
        '
        Me.grpDeductorInfo.Controls.Add(Me.txtPRCountry)
        Me.grpDeductorInfo.Controls.Add(Me.Label32)
        Me.grpDeductorInfo.Controls.Add(Me.btnFillFromAssesseeIndex)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPAN)
        Me.grpDeductorInfo.Controls.Add(Me.Label75)
        Me.grpDeductorInfo.Controls.Add(Me.btnCancelDeductor)
        Me.grpDeductorInfo.Controls.Add(Me.btnOkDeductor)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPhone)
        Me.grpDeductorInfo.Controls.Add(Me.cboPRState)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRArea)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPremise)
        Me.grpDeductorInfo.Controls.Add(Me.txtPREmail)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRSTD)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRPIN)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRTown)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRRoad)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRFlat)
        Me.grpDeductorInfo.Controls.Add(Me.Label53)
        Me.grpDeductorInfo.Controls.Add(Me.Label52)
        Me.grpDeductorInfo.Controls.Add(Me.Label51)
        Me.grpDeductorInfo.Controls.Add(Me.Label50)
        Me.grpDeductorInfo.Controls.Add(Me.Label57)
        Me.grpDeductorInfo.Controls.Add(Me.Label58)
        Me.grpDeductorInfo.Controls.Add(Me.Label59)
        Me.grpDeductorInfo.Controls.Add(Me.Label60)
        Me.grpDeductorInfo.Controls.Add(Me.Label61)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRDesignation)
        Me.grpDeductorInfo.Controls.Add(Me.txtPRName)
        Me.grpDeductorInfo.Controls.Add(Me.txtConsolidateHash)
        Me.grpDeductorInfo.Controls.Add(Me.Label46)
        Me.grpDeductorInfo.Controls.Add(Me.txtPreviousReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.txtOrgReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label47)
        Me.grpDeductorInfo.Controls.Add(Me.lblConsolidateHash)
        Me.grpDeductorInfo.Controls.Add(Me.txtMinistryOther)
        Me.grpDeductorInfo.Controls.Add(Me.lblPreviousReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.cboMinistryState)
        Me.grpDeductorInfo.Controls.Add(Me.lblOriginalReceiptNo)
        Me.grpDeductorInfo.Controls.Add(Me.cboMinistry)
        Me.grpDeductorInfo.Controls.Add(Me.txtAIN)
        Me.grpDeductorInfo.Controls.Add(Me.Label39)
        Me.grpDeductorInfo.Controls.Add(Me.Label38)
        Me.grpDeductorInfo.Controls.Add(Me.Label42)
        Me.grpDeductorInfo.Controls.Add(Me.Label43)
        Me.grpDeductorInfo.Controls.Add(Me.txtEmail)
        Me.grpDeductorInfo.Controls.Add(Me.Label37)
        Me.grpDeductorInfo.Controls.Add(Me.txtSTD)
        Me.grpDeductorInfo.Controls.Add(Me.txtPhone)
        Me.grpDeductorInfo.Controls.Add(Me.Label35)
        Me.grpDeductorInfo.Controls.Add(Me.txtPIN)
        Me.grpDeductorInfo.Controls.Add(Me.Label33)
        Me.grpDeductorInfo.Controls.Add(Me.cboState)
        Me.grpDeductorInfo.Controls.Add(Me.txtCity)
        Me.grpDeductorInfo.Controls.Add(Me.Label30)
        Me.grpDeductorInfo.Controls.Add(Me.Label31)
        Me.grpDeductorInfo.Controls.Add(Me.txtArea)
        Me.grpDeductorInfo.Controls.Add(Me.txtRoad)
        Me.grpDeductorInfo.Controls.Add(Me.Label28)
        Me.grpDeductorInfo.Controls.Add(Me.Label29)
        Me.grpDeductorInfo.Controls.Add(Me.txtPremise)
        Me.grpDeductorInfo.Controls.Add(Me.txtFlatNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label26)
        Me.grpDeductorInfo.Controls.Add(Me.Label27)
        Me.grpDeductorInfo.Controls.Add(Me.cboLastDeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.cboDeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.lblLastDeductorType)
        Me.grpDeductorInfo.Controls.Add(Me.Label25)
        Me.grpDeductorInfo.Controls.Add(Me.txtBranch)
        Me.grpDeductorInfo.Controls.Add(Me.Label24)
        Me.grpDeductorInfo.Controls.Add(Me.txtDeductorName)
        Me.grpDeductorInfo.Controls.Add(Me.Label19)
        Me.grpDeductorInfo.Controls.Add(Me.txtTANRegNo)
        Me.grpDeductorInfo.Controls.Add(Me.Label15)
        Me.grpDeductorInfo.Controls.Add(Me.txtPAN)
        Me.grpDeductorInfo.Controls.Add(Me.Label1)
        Me.grpDeductorInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDeductorInfo.ForeColor = System.Drawing.Color.Maroon
        Me.grpDeductorInfo.Location = New System.Drawing.Point(590, 996)
        Me.grpDeductorInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.grpDeductorInfo.Name = "grpDeductorInfo"
        Me.grpDeductorInfo.Padding = New System.Windows.Forms.Padding(4)
        Me.grpDeductorInfo.Size = New System.Drawing.Size(1292, 880)
        Me.grpDeductorInfo.TabIndex = 61
        Me.grpDeductorInfo.TabStop = False
        Me.grpDeductorInfo.Text = "Deductor && Person Responsible for TDS Details"
        Me.grpDeductorInfo.Visible = False
        '
        'txtPRCountry
        '
        Me.txtPRCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRCountry.Location = New System.Drawing.Point(923, 559)
        Me.txtPRCountry.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRCountry.MaxLength = 75
        Me.txtPRCountry.Name = "txtPRCountry"
        Me.txtPRCountry.Size = New System.Drawing.Size(338, 24)
        Me.txtPRCountry.TabIndex = 108
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(660, 562)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(124, 20)
        Me.Label32.TabIndex = 107
        Me.Label32.Text = "Country/Region"
        '
        'btnFillFromAssesseeIndex
        '
        Me.btnFillFromAssesseeIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillFromAssesseeIndex.Location = New System.Drawing.Point(646, 133)
        Me.btnFillFromAssesseeIndex.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFillFromAssesseeIndex.Name = "btnFillFromAssesseeIndex"
        Me.btnFillFromAssesseeIndex.Size = New System.Drawing.Size(217, 28)
        Me.btnFillFromAssesseeIndex.TabIndex = 106
        Me.btnFillFromAssesseeIndex.Text = "Fill From Assessee Index"
        Me.btnFillFromAssesseeIndex.UseVisualStyleBackColor = True
        '
        'txtPRPAN
        '
        Me.txtPRPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPRPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPAN.Location = New System.Drawing.Point(296, 416)
        Me.txtPRPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPAN.MaxLength = 20
        Me.txtPRPAN.Name = "txtPRPAN"
        Me.txtPRPAN.Size = New System.Drawing.Size(341, 24)
        Me.txtPRPAN.TabIndex = 105
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(30, 418)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(226, 20)
        Me.Label75.TabIndex = 104
        Me.Label75.Text = "PAN of Peroson Responsible"
        '
        'btnCancelDeductor
        '
        Me.btnCancelDeductor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelDeductor.ForeColor = System.Drawing.Color.Black
        Me.btnCancelDeductor.Location = New System.Drawing.Point(784, 633)
        Me.btnCancelDeductor.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelDeductor.Name = "btnCancelDeductor"
        Me.btnCancelDeductor.Size = New System.Drawing.Size(99, 32)
        Me.btnCancelDeductor.TabIndex = 103
        Me.btnCancelDeductor.Text = "&Cancel"
        Me.btnCancelDeductor.UseVisualStyleBackColor = True
        '
        'btnOkDeductor
        '
        Me.btnOkDeductor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOkDeductor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOkDeductor.ForeColor = System.Drawing.Color.Black
        Me.btnOkDeductor.Location = New System.Drawing.Point(657, 633)
        Me.btnOkDeductor.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOkDeductor.Name = "btnOkDeductor"
        Me.btnOkDeductor.Size = New System.Drawing.Size(99, 32)
        Me.btnOkDeductor.TabIndex = 102
        Me.btnOkDeductor.Text = "&Ok"
        Me.btnOkDeductor.UseVisualStyleBackColor = True
        '
        'txtPRPhone
        '
        Me.txtPRPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPhone.Location = New System.Drawing.Point(1006, 527)
        Me.txtPRPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPhone.MaxLength = 10
        Me.txtPRPhone.Name = "txtPRPhone"
        Me.txtPRPhone.Size = New System.Drawing.Size(255, 24)
        Me.txtPRPhone.TabIndex = 90
        '
        'cboPRState
        '
        Me.cboPRState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPRState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPRState.FormattingEnabled = True
        Me.cboPRState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL", "ODISHA"})
        Me.cboPRState.Location = New System.Drawing.Point(923, 493)
        Me.cboPRState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboPRState.Name = "cboPRState"
        Me.cboPRState.Size = New System.Drawing.Size(340, 26)
        Me.cboPRState.TabIndex = 83
        '
        'txtPRArea
        '
        Me.txtPRArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRArea.Location = New System.Drawing.Point(923, 466)
        Me.txtPRArea.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRArea.MaxLength = 25
        Me.txtPRArea.Name = "txtPRArea"
        Me.txtPRArea.Size = New System.Drawing.Size(338, 24)
        Me.txtPRArea.TabIndex = 79
        '
        'txtPRPremise
        '
        Me.txtPRPremise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPremise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPremise.Location = New System.Drawing.Point(923, 439)
        Me.txtPRPremise.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPremise.MaxLength = 25
        Me.txtPRPremise.Name = "txtPRPremise"
        Me.txtPRPremise.Size = New System.Drawing.Size(338, 24)
        Me.txtPRPremise.TabIndex = 75
        '
        'txtPREmail
        '
        Me.txtPREmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPREmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPREmail.Location = New System.Drawing.Point(295, 563)
        Me.txtPREmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPREmail.MaxLength = 75
        Me.txtPREmail.Name = "txtPREmail"
        Me.txtPREmail.Size = New System.Drawing.Size(338, 24)
        Me.txtPREmail.TabIndex = 95
        '
        'txtPRSTD
        '
        Me.txtPRSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRSTD.Location = New System.Drawing.Point(923, 527)
        Me.txtPRSTD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRSTD.MaxLength = 5
        Me.txtPRSTD.Name = "txtPRSTD"
        Me.txtPRSTD.Size = New System.Drawing.Size(71, 24)
        Me.txtPRSTD.TabIndex = 89
        '
        'txtPRPIN
        '
        Me.txtPRPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRPIN.Location = New System.Drawing.Point(296, 532)
        Me.txtPRPIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRPIN.MaxLength = 6
        Me.txtPRPIN.Name = "txtPRPIN"
        Me.txtPRPIN.Size = New System.Drawing.Size(338, 24)
        Me.txtPRPIN.TabIndex = 85
        '
        'txtPRTown
        '
        Me.txtPRTown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRTown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRTown.Location = New System.Drawing.Point(296, 505)
        Me.txtPRTown.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRTown.MaxLength = 25
        Me.txtPRTown.Name = "txtPRTown"
        Me.txtPRTown.Size = New System.Drawing.Size(338, 24)
        Me.txtPRTown.TabIndex = 81
        '
        'txtPRRoad
        '
        Me.txtPRRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRRoad.Location = New System.Drawing.Point(296, 478)
        Me.txtPRRoad.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRRoad.MaxLength = 25
        Me.txtPRRoad.Name = "txtPRRoad"
        Me.txtPRRoad.Size = New System.Drawing.Size(338, 24)
        Me.txtPRRoad.TabIndex = 77
        '
        'txtPRFlat
        '
        Me.txtPRFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPRFlat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRFlat.Location = New System.Drawing.Point(296, 451)
        Me.txtPRFlat.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPRFlat.MaxLength = 25
        Me.txtPRFlat.Name = "txtPRFlat"
    End Sub

End Class
