Partial Class ITForm2025
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ITForm2025))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Me.sprITForm2026_Sheet1.Cells.Get(181, 2).Value = "Application for grant of approval to a fund referred to in Schedule VII [Table: Sl. No. 2]"
        Me.sprITForm2026_Sheet1.Cells.Get(182, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(182, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(182, 0).Value = "181"
        Me.sprITForm2026_Sheet1.Cells.Get(182, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(182, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(182, 1).Value = "10BC"
        Me.sprITForm2026_Sheet1.Cells.Get(182, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(182, 2).CellType = TextCellType1
        Me.sprITForm2026_Sheet1.Cells.Get(182, 2).Value = "Audit report under rule SVIII.R17CA(12) in the case of the electoral trust"
        Me.sprITForm2026_Sheet1.Cells.Get(183, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(183, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(183, 0).Value = "182"
        Me.sprITForm2026_Sheet1.Cells.Get(183, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(183, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(183, 1).Value = "3AC"
        Me.sprITForm2026_Sheet1.Cells.Get(183, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(183, 2).CellType = TextCellType2
        Me.sprITForm2026_Sheet1.Cells.Get(183, 2).Value = "Audit Report under paragraph 2 of Schedule IX"
        Me.sprITForm2026_Sheet1.Cells.Get(184, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(184, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(184, 0).Value = "183"
        Me.sprITForm2026_Sheet1.Cells.Get(184, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(184, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(184, 1).Value = "3AD"
        Me.sprITForm2026_Sheet1.Cells.Get(184, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(184, 2).CellType = TextCellType3
        Me.sprITForm2026_Sheet1.Cells.Get(184, 2).Value = "Audit Report under paragraph 2 of Schedule X"
        Me.sprITForm2026_Sheet1.Cells.Get(185, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(185, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(185, 0).Value = "184"
        Me.sprITForm2026_Sheet1.Cells.Get(185, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(185, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(185, 1).Value = "40A/40B"
        Me.sprITForm2026_Sheet1.Cells.Get(185, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(185, 2).CellType = TextCellType4
        Me.sprITForm2026_Sheet1.Cells.Get(185, 2).Value = "Form of nomination/modifying nominations for Provident/Gratuity Fund"
        Me.sprITForm2026_Sheet1.Cells.Get(186, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(186, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(186, 0).Value = "185"
        Me.sprITForm2026_Sheet1.Cells.Get(186, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(186, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(186, 1).Value = "41"
        Me.sprITForm2026_Sheet1.Cells.Get(186, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType5.Multiline = True
        TextCellType5.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(186, 2).CellType = TextCellType5
        Me.sprITForm2026_Sheet1.Cells.Get(186, 2).Value = "Form for maintaining accounts of subscribers to a recognised provident fund"
        Me.sprITForm2026_Sheet1.Cells.Get(187, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(187, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(187, 0).Value = "186"
        Me.sprITForm2026_Sheet1.Cells.Get(187, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(187, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(187, 1).Value = "40C"
        Me.sprITForm2026_Sheet1.Cells.Get(187, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType6.Multiline = True
        TextCellType6.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(187, 2).CellType = TextCellType6
        Me.sprITForm2026_Sheet1.Cells.Get(187, 2).Value = "Application for recognition of a Recognised provident fund"
        Me.sprITForm2026_Sheet1.Cells.Get(188, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(188, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(188, 0).Value = "187"
        Me.sprITForm2026_Sheet1.Cells.Get(188, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(188, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(188, 1).Value = "42, 43, 44"
        Me.sprITForm2026_Sheet1.Cells.Get(188, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType7.Multiline = True
        TextCellType7.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(188, 2).CellType = TextCellType7
        Me.sprITForm2026_Sheet1.Cells.Get(188, 2).Value = "Appeal against refusal to grant recognition/approval or withdrawal of recognition/approval from a Provident Fund, Superannuation Fund, or Gratuity Fund."
        Me.sprITForm2026_Sheet1.Cells.Get(189, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(189, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(189, 0).Value = "188"
        Me.sprITForm2026_Sheet1.Cells.Get(189, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(189, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(189, 1).Value = "New Form"
        Me.sprITForm2026_Sheet1.Cells.Get(189, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType8.Multiline = True
        TextCellType8.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(189, 2).CellType = TextCellType8
        Me.sprITForm2026_Sheet1.Cells.Get(189, 2).Value = "Application for Approval for Superannuation Fund/Gratuity Fund"
        Me.sprITForm2026_Sheet1.Cells.Get(190, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(190, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(190, 0).Value = "189"
        Me.sprITForm2026_Sheet1.Cells.Get(190, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(190, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(190, 1).Value = "59"
        Me.sprITForm2026_Sheet1.Cells.Get(190, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType9.Multiline = True
        TextCellType9.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(190, 2).CellType = TextCellType9
        Me.sprITForm2026_Sheet1.Cells.Get(190, 2).Value = "Guidelines for approval under Schedule XV (1)(z)(i) and (1)(z)(ii) of the Act"
        Me.sprITForm2026_Sheet1.Cells.Get(191, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(191, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(191, 0).Value = "190"
        Me.sprITForm2026_Sheet1.Cells.Get(191, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Cells.Get(191, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.Cells.Get(191, 1).Value = "59A"
        Me.sprITForm2026_Sheet1.Cells.Get(191, 2).BackColor = System.Drawing.Color.Transparent
        TextCellType10.Multiline = True
        TextCellType10.WordWrap = True
        Me.sprITForm2026_Sheet1.Cells.Get(191, 2).CellType = TextCellType10
        Me.sprITForm2026_Sheet1.Cells.Get(191, 2).Value = "Application for approval of mutual funds investing in the eligible issue of public companies under section Schedule XV: Paragraph 1(z)(ii) of" & Global.Microsoft.VisualBasic.ChrW(10) & "the Act"
        Me.sprITForm2026_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.sprITForm2026_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = " "
        Me.sprITForm2026_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "  "
        Me.sprITForm2026_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprITForm2026_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprITForm2026_Sheet1.ColumnHeader.Rows.Get(0).Height = 17.0!
        Me.sprITForm2026_Sheet1.ColumnHeader.Visible = False
        Me.sprITForm2026_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.Thistle
        TextCellType11.Multiline = True
        TextCellType11.WordWrap = True
        Me.sprITForm2026_Sheet1.Columns.Get(0).CellType = TextCellType11
        Me.sprITForm2026_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Columns.Get(0).Label = " "
        Me.sprITForm2026_Sheet1.Columns.Get(0).Locked = True
        Me.sprITForm2026_Sheet1.Columns.Get(0).Width = 114.0!
        Me.sprITForm2026_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        TextCellType12.Multiline = True
        TextCellType12.WordWrap = True
        Me.sprITForm2026_Sheet1.Columns.Get(1).CellType = TextCellType12
        Me.sprITForm2026_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprITForm2026_Sheet1.Columns.Get(1).Label = " "
        Me.sprITForm2026_Sheet1.Columns.Get(1).Locked = True
        Me.sprITForm2026_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Columns.Get(1).Width = 151.0!
        TextCellType13.WordWrap = True
        Me.sprITForm2026_Sheet1.Columns.Get(2).CellType = TextCellType13
        Me.sprITForm2026_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprITForm2026_Sheet1.Columns.Get(2).Label = "  "
        Me.sprITForm2026_Sheet1.Columns.Get(2).Locked = True
        Me.sprITForm2026_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprITForm2026_Sheet1.Columns.Get(2).Width = 953.0!
        Me.sprITForm2026_Sheet1.DataAutoCellTypes = False
        Me.sprITForm2026_Sheet1.DataAutoHeadings = False
        Me.sprITForm2026_Sheet1.DataAutoSizeColumns = False
        Me.sprITForm2026_Sheet1.FrozenRowCount = 2
        Me.sprITForm2026_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprITForm2026_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black)
        CType(Me.sprITForm2026_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprITForm2026_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprITForm2026_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprITForm2026_Sheet1.RowHeader.Visible = False
        Me.sprITForm2026_Sheet1.Rows.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Rows.Get(0).Height = 53.0!
        Me.sprITForm2026_Sheet1.Rows.Get(0).Locked = True
        Me.sprITForm2026_Sheet1.Rows.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Rows.Get(1).Height = 88.0!
        Me.sprITForm2026_Sheet1.Rows.Get(1).Locked = True
        Me.sprITForm2026_Sheet1.Rows.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Rows.Get(2).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(2).Locked = True
        Me.sprITForm2026_Sheet1.Rows.Get(3).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Rows.Get(3).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(3).Locked = True
        Me.sprITForm2026_Sheet1.Rows.Get(4).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Rows.Get(4).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(4).Locked = True
        Me.sprITForm2026_Sheet1.Rows.Get(5).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Rows.Get(5).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(5).Locked = True
        Me.sprITForm2026_Sheet1.Rows.Get(6).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Rows.Get(6).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(6).Locked = True
        Me.sprITForm2026_Sheet1.Rows.Get(7).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Rows.Get(7).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(7).Locked = True
        Me.sprITForm2026_Sheet1.Rows.Get(8).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Rows.Get(8).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(8).Locked = True
        Me.sprITForm2026_Sheet1.Rows.Get(9).Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprITForm2026_Sheet1.Rows.Get(9).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(9).Locked = True
        Me.sprITForm2026_Sheet1.Rows.Get(10).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(11).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(12).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(13).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(14).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(15).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(16).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(17).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(18).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(19).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(20).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(21).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(22).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(23).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(24).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(25).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(26).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(27).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(28).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(29).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(30).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(31).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(32).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(33).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(34).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(35).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(36).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(37).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(38).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(39).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(40).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(41).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(42).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(43).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(44).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(45).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(46).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(47).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(48).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(49).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(50).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(51).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(52).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(53).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(54).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(55).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(56).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(57).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(58).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(59).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(60).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(61).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(62).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(63).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(64).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(65).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(66).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(67).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(68).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(69).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(70).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(71).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(72).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(73).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(74).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(75).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(76).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(77).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(78).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(79).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(80).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(81).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(82).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(83).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(84).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(85).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(86).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(87).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(88).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(89).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(90).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(91).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(92).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(93).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(94).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(95).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(96).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(97).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(98).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(99).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(100).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(101).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(102).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(103).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(104).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(105).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(106).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(107).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(108).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(109).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(110).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(111).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(112).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(113).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(114).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(115).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(116).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(117).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(118).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(119).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(120).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(121).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(122).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(123).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(124).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(125).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(126).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(127).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(128).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(129).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(130).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(131).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(132).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(133).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(134).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(135).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(136).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(137).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(138).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(139).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(140).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(141).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(142).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(143).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(144).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(145).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(146).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(147).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(148).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(149).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(150).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(151).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(152).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(153).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(154).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(155).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(156).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(157).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(158).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(159).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(160).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(161).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(162).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(163).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(164).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(165).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(166).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(167).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(168).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(169).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(170).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(171).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(172).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(173).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(174).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(175).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(176).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(177).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(178).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(179).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(180).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(181).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(182).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(183).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(184).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(185).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(186).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(187).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(188).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(189).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(190).Height = 80.0!
        Me.sprITForm2026_Sheet1.Rows.Get(191).Height = 80.0!
        Me.sprITForm2026_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprITForm2026_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprITForm2026_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black)
        Me.sprITForm2026_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.sprITForm2026.SetViewportTopRow(0, 0, 2)
        Me.sprITForm2026.SetActiveViewport(0, -1, 0)
        '
        'txtSearch
        '
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.ForeColor = System.Drawing.Color.Red
        Me.txtSearch.Location = New System.Drawing.Point(1136, 36)
        Me.txtSearch.Multiline = True
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(312, 35)
        Me.txtSearch.TabIndex = 405
        Me.ToolTip1.SetToolTip(Me.txtSearch, "Enter Data to Search Form")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1135, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(255, 25)
        Me.Label1.TabIndex = 406
        Me.Label1.Text = "Search-IT Forms/Section"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.radDueDate)
        Me.Panel1.Controls.Add(Me.rdoTCS)
        Me.Panel1.Controls.Add(Me.rdoTDSNRI)
        Me.Panel1.Controls.Add(Me.rdoTDSResident)
        Me.Panel1.Controls.Add(Me.radITForm)
        Me.Panel1.Controls.Add(Me.txtSearch)
        Me.Panel1.Controls.Add(Me.radSection)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1357, 87)
        Me.Panel1.TabIndex = 407
        '
        'radDueDate
        '
        Me.radDueDate.AutoSize = True
        Me.radDueDate.BackColor = System.Drawing.Color.Transparent
        Me.radDueDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radDueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDueDate.Location = New System.Drawing.Point(609, 49)
        Me.radDueDate.Margin = New System.Windows.Forms.Padding(4)
        Me.radDueDate.Name = "radDueDate"
        Me.radDueDate.Size = New System.Drawing.Size(275, 28)
        Me.radDueDate.TabIndex = 413
        Me.radDueDate.Text = "TDS / TCS Due Date Chart"
        Me.radDueDate.UseVisualStyleBackColor = False
        '
        'rdoTCS
        '
        Me.rdoTCS.AutoSize = True
        Me.rdoTCS.BackColor = System.Drawing.Color.Transparent
        Me.rdoTCS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoTCS.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoTCS.Location = New System.Drawing.Point(936, 12)
        Me.rdoTCS.Margin = New System.Windows.Forms.Padding(4)
        Me.rdoTCS.Name = "rdoTCS"
        Me.rdoTCS.Size = New System.Drawing.Size(118, 28)
        Me.rdoTCS.TabIndex = 412
        Me.rdoTCS.Text = "TCS Rate"
        Me.rdoTCS.UseVisualStyleBackColor = False
        '
        'rdoTDSNRI
        '
        Me.rdoTDSNRI.AutoSize = True
        Me.rdoTDSNRI.BackColor = System.Drawing.Color.Transparent
        Me.rdoTDSNRI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoTDSNRI.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoTDSNRI.Location = New System.Drawing.Point(291, 50)
        Me.rdoTDSNRI.Margin = New System.Windows.Forms.Padding(4)
        Me.rdoTDSNRI.Name = "rdoTDSNRI"
        Me.rdoTDSNRI.Size = New System.Drawing.Size(253, 28)
        Me.rdoTDSNRI.TabIndex = 411
        Me.rdoTDSNRI.Text = "TDS Rate-Non-Resident"
        Me.rdoTDSNRI.UseVisualStyleBackColor = False
        '
        'rdoTDSResident
        '
        Me.rdoTDSResident.AutoSize = True
        Me.rdoTDSResident.BackColor = System.Drawing.Color.Transparent
        Me.rdoTDSResident.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdoTDSResident.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoTDSResident.Location = New System.Drawing.Point(23, 49)
        Me.rdoTDSResident.Margin = New System.Windows.Forms.Padding(4)
        Me.rdoTDSResident.Name = "rdoTDSResident"
        Me.rdoTDSResident.Size = New System.Drawing.Size(207, 28)
        Me.rdoTDSResident.TabIndex = 410
        Me.rdoTDSResident.Text = "TDS Rate-Resident"
        Me.rdoTDSResident.UseVisualStyleBackColor = False
        '
        'radITForm
        '
        Me.radITForm.AutoSize = True
        Me.radITForm.BackColor = System.Drawing.Color.Transparent
        Me.radITForm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radITForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radITForm.Location = New System.Drawing.Point(23, 12)
        Me.radITForm.Margin = New System.Windows.Forms.Padding(4)
        Me.radITForm.Name = "radITForm"
        Me.radITForm.Size = New System.Drawing.Size(197, 28)
        Me.radITForm.TabIndex = 407
        Me.radITForm.Text = "Navigator IT Form"
        Me.radITForm.UseVisualStyleBackColor = False
        '
        'radSection
        '
        Me.radSection.AutoSize = True
        Me.radSection.BackColor = System.Drawing.Color.Transparent
        Me.radSection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSection.Location = New System.Drawing.Point(291, 12)
        Me.radSection.Margin = New System.Windows.Forms.Padding(4)
        Me.radSection.Name = "radSection"
        Me.radSection.Size = New System.Drawing.Size(530, 28)
        Me.radSection.TabIndex = 409
        Me.radSection.Text = "Old Sections mapped to New Act Sections (TDS/TCS)"
        Me.radSection.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.sprDueDateChart)
        Me.Panel2.Controls.Add(Me.sprTCSRate)
        Me.Panel2.Controls.Add(Me.sprTDSRateNRI)
        Me.Panel2.Controls.Add(Me.sprTDSRateResident)
        Me.Panel2.Controls.Add(Me.sprproposedTDSRate)
        Me.Panel2.Controls.Add(Me.sprITForm2026)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 87)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1357, 687)
        Me.Panel2.TabIndex = 408
        '
        'sprDueDateChart
        '
        Me.sprDueDateChart.About = "3.0.2004.2005"
        Me.sprDueDateChart.AccessibleDescription = "sprDueDateChart, Sheet1, Row 0, Column 0, TDS Return Form 138, 140 ,143 and 144 " &
    "Due Date as per Rule 31A"
        Me.sprDueDateChart.BackColor = System.Drawing.Color.Transparent
        Me.sprDueDateChart.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprDueDateChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDueDateChart.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprDueDateChart.Location = New System.Drawing.Point(1038, 39)
        Me.sprDueDateChart.Margin = New System.Windows.Forms.Padding(4)
        Me.sprDueDateChart.Name = "sprDueDateChart"
        Me.sprDueDateChart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDueDateChart.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDueDateChart_Sheet1})
        Me.sprDueDateChart.Size = New System.Drawing.Size(691, 388)
        Me.sprDueDateChart.TabIndex = 409
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDueDateChart.TextTipAppearance = TipAppearance1
        Me.sprDueDateChart.Visible = False
        '
        'sprDueDateChart_Sheet1
        '
        Me.sprDueDateChart_Sheet1.Reset()
        Me.sprDueDateChart_Sheet1.SheetName = "Sheet1"
        '
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprDueDateChart_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDueDateChart_Sheet1.ColumnCount = 2
        Me.sprDueDateChart_Sheet1.RowCount = 30
        Me.sprDueDateChart_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(0, 0).ColumnSpan = 2
        Me.sprDueDateChart_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.sprDueDateChart_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDueDateChart_Sheet1.Cells.Get(0, 0).Value = "TDS Return Form 138, 140 ,143 and 144 Due Date as per Rule 31A"
        Me.sprDueDateChart_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDueDateChart_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDueDateChart_Sheet1.Cells.Get(1, 0).Value = "Date of ending of Quarter of F.Y."
        Me.sprDueDateChart_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(1, 1).Value = "Due Date"
        Me.sprDueDateChart_Sheet1.Cells.Get(2, 0).Value = "30th June - (Quarter-1)"
        Me.sprDueDateChart_Sheet1.Cells.Get(2, 1).Value = "31st July of F.Y."
        Me.sprDueDateChart_Sheet1.Cells.Get(3, 0).Value = "30th September - (Quarter-2)"
        Me.sprDueDateChart_Sheet1.Cells.Get(3, 1).Value = "31st October of F.Y."
        Me.sprDueDateChart_Sheet1.Cells.Get(4, 0).Value = "31st December - (Quarter-3)"
        Me.sprDueDateChart_Sheet1.Cells.Get(4, 1).Value = "31st January of F.Y."
        Me.sprDueDateChart_Sheet1.Cells.Get(5, 0).Value = "31st March - (Quarter-4)20"
        TextCellType14.WordWrap = True
        Me.sprDueDateChart_Sheet1.Cells.Get(5, 1).CellType = TextCellType14
        Me.sprDueDateChart_Sheet1.Cells.Get(5, 1).Value = "31st May of the F.Y. immediately following the F.Y. in which the deduction is made ] "
        Me.sprDueDateChart_Sheet1.Cells.Get(6, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(6, 0).ColumnSpan = 2
        Me.sprDueDateChart_Sheet1.Cells.Get(6, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprDueDateChart_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDueDateChart_Sheet1.Cells.Get(6, 0).Value = "Form 121 Quarterly Statement"
        Me.sprDueDateChart_Sheet1.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDueDateChart_Sheet1.Cells.Get(7, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(7, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.sprDueDateChart_Sheet1.Cells.Get(7, 0).Value = "Date of ending of Quarter of F.Y."
        Me.sprDueDateChart_Sheet1.Cells.Get(7, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(7, 1).Value = "Due Date"
        Me.sprDueDateChart_Sheet1.Cells.Get(8, 0).Value = "30th June - (Quarter-1)"
        Me.sprDueDateChart_Sheet1.Cells.Get(8, 1).Value = "15th July of F.Y."
        Me.sprDueDateChart_Sheet1.Cells.Get(9, 0).Value = "30th September - (Quarter-2)"
        Me.sprDueDateChart_Sheet1.Cells.Get(9, 1).Value = "15th October of F.Y."
        Me.sprDueDateChart_Sheet1.Cells.Get(10, 0).Value = "31st December - (Quarter-3)"
        Me.sprDueDateChart_Sheet1.Cells.Get(10, 1).Value = "15th January of F.Y."
        Me.sprDueDateChart_Sheet1.Cells.Get(11, 0).Value = "31st March - (Quarter-4)"
        TextCellType15.WordWrap = True
        Me.sprDueDateChart_Sheet1.Cells.Get(11, 1).CellType = TextCellType15
        Me.sprDueDateChart_Sheet1.Cells.Get(11, 1).Value = "30th April of the F.Y. immediately following the F.Y. in which declaration is made"
        Me.sprDueDateChart_Sheet1.Cells.Get(12, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(12, 0).ColumnSpan = 2
        Me.sprDueDateChart_Sheet1.Cells.Get(12, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDueDateChart_Sheet1.Cells.Get(12, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDueDateChart_Sheet1.Cells.Get(12, 0).Value = "TDS Payment Due Date As per Rule 30"
        Me.sprDueDateChart_Sheet1.Cells.Get(12, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprDueDateChart_Sheet1.Cells.Get(13, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(13, 0).ColumnSpan = 2
        Me.sprDueDateChart_Sheet1.Cells.Get(13, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDueDateChart_Sheet1.Cells.Get(13, 0).Value = "For Government Deductor"
        Me.sprDueDateChart_Sheet1.Cells.Get(14, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(14, 0).Value = "Particular"
        Me.sprDueDateChart_Sheet1.Cells.Get(14, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(14, 1).Value = "Due Date"
        Me.sprDueDateChart_Sheet1.Cells.Get(15, 0).Value = "Without Production of Challan"
        Me.sprDueDateChart_Sheet1.Cells.Get(15, 1).Value = "On the same day"
        Me.sprDueDateChart_Sheet1.Cells.Get(16, 0).Value = "Production of Challan"
        TextCellType16.WordWrap = True
        Me.sprDueDateChart_Sheet1.Cells.Get(16, 1).CellType = TextCellType16
        Me.sprDueDateChart_Sheet1.Cells.Get(16, 1).Value = "On or before 7 days from the end of the month in which the deduction is made or inc" &
    "ome-tax is due under sub-section (1A) of section 192"
        Me.sprDueDateChart_Sheet1.Cells.Get(16, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprDueDateChart_Sheet1.Cells.Get(17, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(17, 0).ColumnSpan = 2
        Me.sprDueDateChart_Sheet1.Cells.Get(17, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprDueDateChart_Sheet1.Cells.Get(17, 0).Value = "For Non-Government Deductor"
        Me.sprDueDateChart_Sheet1.Cells.Get(18, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(18, 0).Value = "Particular"
        Me.sprDueDateChart_Sheet1.Cells.Get(18, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(18, 1).Value = "Due Date"
        Me.sprDueDateChart_Sheet1.Cells.Get(19, 0).Value = "Income or amount is credited or paid in the month of March"
        Me.sprDueDateChart_Sheet1.Cells.Get(19, 1).Value = "On or before 30th April"
        Me.sprDueDateChart_Sheet1.Cells.Get(20, 0).Value = "In any other case"
        TextCellType17.Multiline = True
        TextCellType17.WordWrap = True
        Me.sprDueDateChart_Sheet1.Cells.Get(20, 1).CellType = TextCellType17
        Me.sprDueDateChart_Sheet1.Cells.Get(20, 1).Value = resources.GetString("resource.Value14")
        Me.sprDueDateChart_Sheet1.Cells.Get(20, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprDueDateChart_Sheet1.Cells.Get(21, 0).Value = "Any sum deducted under Section 393(1)"
        TextCellType18.WordWrap = True
        Me.sprDueDateChart_Sheet1.Cells.Get(21, 1).CellType = TextCellType18
        Me.sprDueDateChart_Sheet1.Cells.Get(21, 1).Value = "Within a period of 30 Day from the end of the month in which the deduction is made" &
    " and shall be accompanied by a challan-cum-statement in Form No. 141.]"
        Me.sprDueDateChart_Sheet1.Cells.Get(22, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(22, 0).ColumnSpan = 2
        Me.sprDueDateChart_Sheet1.Cells.Get(22, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprDueDateChart_Sheet1.Cells.Get(22, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDueDateChart_Sheet1.Cells.Get(22, 0).Value = "TCS Payment Due Date As per Rule 37CA (Section 394)"
        Me.sprDueDateChart_Sheet1.Cells.Get(23, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(23, 0).Value = "Particular"
        Me.sprDueDateChart_Sheet1.Cells.Get(23, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(23, 1).Value = "Due Date"
        Me.sprDueDateChart_Sheet1.Cells.Get(24, 0).Value = "Without Production of Challan"
        Me.sprDueDateChart_Sheet1.Cells.Get(24, 1).Value = "On the same day"
        Me.sprDueDateChart_Sheet1.Cells.Get(25, 0).Value = "Production of Challan"
        TextCellType19.WordWrap = True
        Me.sprDueDateChart_Sheet1.Cells.Get(25, 1).CellType = TextCellType19
        Me.sprDueDateChart_Sheet1.Cells.Get(25, 1).Value = "On or before 7 days from the end of the month in which collection is made"
        Me.sprDueDateChart_Sheet1.Cells.Get(25, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.sprDueDateChart_Sheet1.Cells.Get(26, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(26, 0).ColumnSpan = 2
        Me.sprDueDateChart_Sheet1.Cells.Get(26, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprDueDateChart_Sheet1.Cells.Get(26, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprDueDateChart_Sheet1.Cells.Get(26, 0).Value = "Form 137 Statement Due Date"
        Me.sprDueDateChart_Sheet1.Cells.Get(27, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(27, 0).Value = "Particular"
        Me.sprDueDateChart_Sheet1.Cells.Get(27, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprDueDateChart_Sheet1.Cells.Get(27, 1).Value = "Due Date"
        Me.sprDueDateChart_Sheet1.Cells.Get(28, 0).Value = "For the Month of March"
        Me.sprDueDateChart_Sheet1.Cells.Get(28, 1).Value = "On or before the 30th day of April"
        Me.sprDueDateChart_Sheet1.Cells.Get(29, 0).Value = "Any other case"
        Me.sprDueDateChart_Sheet1.Cells.Get(29, 1).Value = "On or before 15 days from the end of relevant month"
        Me.sprDueDateChart_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 2
        Me.sprDueDateChart_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDueDateChart_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "GalreRen - TDS TCS Due Date Chart w.e.f. 01-04-2026"
        CType(Me.sprDueDateChart_Sheet1.ColumnHeader.Columns.Default, FarPoint.Win.Spread.Column).VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprDueDateChart_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprDueDateChart_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDueDateChart_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        CType(Me.sprDueDateChart_Sheet1.ColumnHeader.Rows.Default, FarPoint.Win.Spread.Row).VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprDueDateChart_Sheet1.ColumnHeader.Rows.Get(0).Height = 28.0!
        Me.sprDueDateChart_Sheet1.Columns.Get(0).Label = "GalreRen - TDS TCS Due Date Chart w.e.f. 01-04-2026"
        Me.sprDueDateChart_Sheet1.Columns.Get(0).Locked = True
        Me.sprDueDateChart_Sheet1.Columns.Get(0).Width = 351.0!
        Me.sprDueDateChart_Sheet1.Columns.Get(1).Width = 562.0!
        Me.sprDueDateChart_Sheet1.GrayAreaBackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprDueDateChart_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Black)
        CType(Me.sprDueDateChart_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprDueDateChart_Sheet1.RowHeader.Visible = False
        Me.sprDueDateChart_Sheet1.Rows.Get(5).Height = 55.0!
        Me.sprDueDateChart_Sheet1.Rows.Get(11).Height = 51.0!
        Me.sprDueDateChart_Sheet1.Rows.Get(16).Height = 56.0!
        Me.sprDueDateChart_Sheet1.Rows.Get(20).Height = 89.0!
    End Sub
End Class
