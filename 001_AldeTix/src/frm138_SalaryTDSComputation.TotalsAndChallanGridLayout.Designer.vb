Partial Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm138_SalaryTDSComputation))
        Dim Challan_CurrencyCellType1 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_ComboBoxCellType1 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_NumberCellType1 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_CurrencyCellType2 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_CurrencyCellType3 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_CurrencyCellType4 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_NumberCellType2 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_CurrencyCellType5 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_CurrencyCellType6 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_ComboBoxCellType2 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_NumberCellType3 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_CurrencyCellType7 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_CurrencyCellType8 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_NumberCellType4 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_NumberCellType5 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_NumberCellType6 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_CurrencyCellType9 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType1 As New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim Challan_TextCellType10 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim Challan_ComboBoxCellType3 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_TipAppearance1 As New FarPoint.Win.Spread.TipAppearance
        Dim Challan_ComboBoxCellType4 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_ComboBoxCellType5 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_ComboBoxCellType6 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_TextCellType11 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_TextCellType12 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_DateTimeCellType5 As New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim Challan_ComboBoxCellType7 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_NumberCellType7 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_NumberCellType8 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_ComboBoxCellType8 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim Challan_NumberCellType9 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_NumberCellType10 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_NumberCellType11 As New FarPoint.Win.Spread.CellType.NumberCellType
        Dim Challan_DateTimeCellType6 As New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim Challan_TextCellType13 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_DateTimeCellType7 As New FarPoint.Win.Spread.CellType.DateTimeCellType
        Dim Challan_TextCellType14 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim Challan_ComboBoxCellType9 As New FarPoint.Win.Spread.CellType.ComboBoxCellType

        sprEntry_Sheet1.Cells.Get(1, 6).Value = "Deductee Rec No"
        sprEntry_Sheet1.Cells.Get(1, 7).CellType = Challan_CurrencyCellType1
        sprEntry_Sheet1.Cells.Get(1, 7).Locked = True
        sprEntry_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(2, 0).Locked = True
        sprEntry_Sheet1.Cells.Get(2, 0).TabStop = False
        sprEntry_Sheet1.Cells.Get(2, 0).Value = "Employee Name"
        sprEntry_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.White
        Challan_ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        sprEntry_Sheet1.Cells.Get(2, 1).CellType = Challan_ComboBoxCellType1
        sprEntry_Sheet1.Cells.Get(2, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(2, 2).Locked = True
        sprEntry_Sheet1.Cells.Get(2, 2).TabStop = False
        sprEntry_Sheet1.Cells.Get(2, 2).Value = "   Tax"
        sprEntry_Sheet1.Cells.Get(2, 3).BackColor = System.Drawing.Color.White
        Challan_NumberCellType1.DecimalPlaces = 2
        Challan_NumberCellType1.MaximumValue = 99999999999999.0R
        Challan_NumberCellType1.MinimumValue = 0.0R
        sprEntry_Sheet1.Cells.Get(2, 3).CellType = Challan_NumberCellType1
        sprEntry_Sheet1.Cells.Get(2, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(2, 3).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(2, 3).Value = 0.0R
        sprEntry_Sheet1.Cells.Get(2, 4).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(2, 4).Locked = True
        sprEntry_Sheet1.Cells.Get(2, 4).TabStop = False
        sprEntry_Sheet1.Cells.Get(2, 4).Value = "   PAN"
        sprEntry_Sheet1.Cells.Get(2, 5).BackColor = System.Drawing.Color.Transparent
        Challan_CurrencyCellType2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Challan_CurrencyCellType2.MaxLength = 10
        sprEntry_Sheet1.Cells.Get(2, 5).CellType = Challan_CurrencyCellType2
        sprEntry_Sheet1.Cells.Get(2, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(2, 5).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(2, 5).Note = resources.GetString("resource.Note")
        sprEntry_Sheet1.Cells.Get(2, 6).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(2, 6).Locked = True
        sprEntry_Sheet1.Cells.Get(2, 6).TabStop = False
        sprEntry_Sheet1.Cells.Get(2, 6).Value = "Tagged Challan ID"
        sprEntry_Sheet1.Cells.Get(2, 7).CellType = Challan_CurrencyCellType3
        sprEntry_Sheet1.Cells.Get(2, 7).Locked = True
        sprEntry_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(3, 0).Locked = True
        sprEntry_Sheet1.Cells.Get(3, 0).TabStop = False
        sprEntry_Sheet1.Cells.Get(3, 0).Value = "Employee Ref. No."
        sprEntry_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.White
        sprEntry_Sheet1.Cells.Get(3, 1).CellType = Challan_CurrencyCellType4
        sprEntry_Sheet1.Cells.Get(3, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(3, 1).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(3, 2).Locked = True
        sprEntry_Sheet1.Cells.Get(3, 2).TabStop = False
        sprEntry_Sheet1.Cells.Get(3, 2).Value = "   Surcharge"
        sprEntry_Sheet1.Cells.Get(3, 3).BackColor = System.Drawing.Color.White
        Challan_NumberCellType2.DecimalPlaces = 2
        Challan_NumberCellType2.MaximumValue = 99999999999999.0R
        Challan_NumberCellType2.MinimumValue = 0.0R
        sprEntry_Sheet1.Cells.Get(3, 3).CellType = Challan_NumberCellType2
        sprEntry_Sheet1.Cells.Get(3, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(3, 3).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(3, 3).Value = 0.0R
        sprEntry_Sheet1.Cells.Get(3, 4).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(3, 4).Locked = True
        sprEntry_Sheet1.Cells.Get(3, 4).TabStop = False
        sprEntry_Sheet1.Cells.Get(3, 4).Value = "   PAN Flag"
        sprEntry_Sheet1.Cells.Get(3, 5).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(3, 5).CellType = Challan_CurrencyCellType5
        sprEntry_Sheet1.Cells.Get(3, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(3, 5).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(3, 5).Locked = True
        sprEntry_Sheet1.Cells.Get(3, 6).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(3, 6).Locked = True
        sprEntry_Sheet1.Cells.Get(3, 6).TabStop = False
        sprEntry_Sheet1.Cells.Get(3, 6).Value = "Sex"
        sprEntry_Sheet1.Cells.Get(3, 7).CellType = Challan_CurrencyCellType6
        sprEntry_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(4, 0).Locked = True
        sprEntry_Sheet1.Cells.Get(4, 0).TabStop = False
        sprEntry_Sheet1.Cells.Get(4, 0).Value = "Section"
        sprEntry_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.White
        Challan_ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType2.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        Challan_ComboBoxCellType2.ItemData = New String() {"1001", "1002", "1003", "1032"}
        Challan_ComboBoxCellType2.Items = New String() {"1001-Payment to Government employees other than Union Government employees", "1002-Payment to employees other than Government employees", "1003-Payment to Indian Government employees", "1032-Payment to Specified Senior Citizen"}
        sprEntry_Sheet1.Cells.Get(4, 1).CellType = Challan_ComboBoxCellType2
        sprEntry_Sheet1.Cells.Get(4, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(4, 1).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(4, 1).Value = "92B"
        sprEntry_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(4, 2).Locked = True
        sprEntry_Sheet1.Cells.Get(4, 2).TabStop = False
        sprEntry_Sheet1.Cells.Get(4, 2).Value = "   Education Cess"
        sprEntry_Sheet1.Cells.Get(4, 3).BackColor = System.Drawing.Color.White
        Challan_NumberCellType3.DecimalPlaces = 2
        Challan_NumberCellType3.MaximumValue = 99999999999999.0R
        Challan_NumberCellType3.MinimumValue = 0.0R
        sprEntry_Sheet1.Cells.Get(4, 3).CellType = Challan_NumberCellType3
        sprEntry_Sheet1.Cells.Get(4, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(4, 3).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(4, 3).Value = 0.0R
        sprEntry_Sheet1.Cells.Get(4, 4).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(4, 4).Locked = True
        sprEntry_Sheet1.Cells.Get(4, 4).TabStop = False
        sprEntry_Sheet1.Cells.Get(4, 4).Value = "   Branch"
        sprEntry_Sheet1.Cells.Get(4, 5).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(4, 5).CellType = Challan_CurrencyCellType7
        sprEntry_Sheet1.Cells.Get(4, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(4, 5).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(4, 5).Locked = True
        sprEntry_Sheet1.Cells.Get(4, 6).Locked = True
        sprEntry_Sheet1.Cells.Get(4, 6).Value = "DOB"
        sprEntry_Sheet1.Cells.Get(4, 7).CellType = Challan_CurrencyCellType8
        sprEntry_Sheet1.Cells.Get(5, 0).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(5, 0).Locked = True
        sprEntry_Sheet1.Cells.Get(5, 0).TabStop = False
        sprEntry_Sheet1.Cells.Get(5, 0).Value = "Amount Paid / Credited"
        sprEntry_Sheet1.Cells.Get(5, 1).BackColor = System.Drawing.Color.White
        Challan_NumberCellType4.DecimalPlaces = 2
        Challan_NumberCellType4.MaximumValue = 99999999999999.0R
        Challan_NumberCellType4.MinimumValue = 0.0R
        sprEntry_Sheet1.Cells.Get(5, 1).CellType = Challan_NumberCellType4
        sprEntry_Sheet1.Cells.Get(5, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(5, 1).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(5, 1).Value = 0.0R
        sprEntry_Sheet1.Cells.Get(5, 2).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(5, 2).Locked = True
        sprEntry_Sheet1.Cells.Get(5, 2).TabStop = False
        sprEntry_Sheet1.Cells.Get(5, 2).Value = "   Total TDS"
        sprEntry_Sheet1.Cells.Get(5, 3).BackColor = System.Drawing.Color.Transparent
        Challan_NumberCellType5.DecimalPlaces = 2
        Challan_NumberCellType5.MaximumValue = 99999999999999.0R
        Challan_NumberCellType5.MinimumValue = 0.0R
        sprEntry_Sheet1.Cells.Get(5, 3).CellType = Challan_NumberCellType5
        sprEntry_Sheet1.Cells.Get(5, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(5, 3).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(5, 3).Formula = "R[-3]C+R[-2]C+R[-1]C"
        sprEntry_Sheet1.Cells.Get(5, 3).Locked = True
        sprEntry_Sheet1.Cells.Get(5, 3).Value = 0.0R
        sprEntry_Sheet1.Cells.Get(5, 4).BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.Cells.Get(5, 4).Locked = True
        sprEntry_Sheet1.Cells.Get(5, 4).TabStop = False
        sprEntry_Sheet1.Cells.Get(5, 4).Value = "   Amount After TDS"
        sprEntry_Sheet1.Cells.Get(5, 5).BackColor = System.Drawing.Color.Transparent
        Challan_NumberCellType6.DecimalPlaces = 2
        Challan_NumberCellType6.MaximumValue = 99999999999999.0R
        Challan_NumberCellType6.MinimumValue = 0.0R
        sprEntry_Sheet1.Cells.Get(5, 5).CellType = Challan_NumberCellType6
        sprEntry_Sheet1.Cells.Get(5, 5).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        sprEntry_Sheet1.Cells.Get(5, 5).ForeColor = System.Drawing.Color.Purple
        sprEntry_Sheet1.Cells.Get(5, 5).Formula = "RC[-4]-RC[-2]"
        sprEntry_Sheet1.Cells.Get(5, 5).Locked = True
        sprEntry_Sheet1.Cells.Get(5, 5).Value = 0.0R
        sprEntry_Sheet1.Cells.Get(5, 6).Locked = True
        sprEntry_Sheet1.Cells.Get(5, 6).Value = "PAN Counter"
        sprEntry_Sheet1.Cells.Get(5, 7).CellType = Challan_CurrencyCellType9
        sprEntry_Sheet1.Cells.Get(5, 7).Locked = True
        sprEntry_Sheet1.Cells.Get(6, 0).Border = TextCellType1
        Challan_TextCellType10.WordWrap = True
        sprEntry_Sheet1.Cells.Get(6, 0).CellType = Challan_TextCellType10
        sprEntry_Sheet1.Cells.Get(6, 0).ColumnSpan = 3
        sprEntry_Sheet1.Cells.Get(6, 0).Locked = True
        sprEntry_Sheet1.Cells.Get(6, 0).Value = "Whether the total amount of tax deducted has been deposited (Yes/No)"
        sprEntry_Sheet1.Cells.Get(6, 3).Border = TextCellType2
        Challan_ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType3.Items = New String() {"Y", "N"}
        sprEntry_Sheet1.Cells.Get(6, 3).CellType = Challan_ComboBoxCellType3
        sprEntry_Sheet1.Cells.Get(6, 3).Value = ""
        sprEntry_Sheet1.ColumnHeader.Visible = False
        sprEntry_Sheet1.Columns.Get(0).Locked = True
        sprEntry_Sheet1.Columns.Get(0).Width = 147.0!
        sprEntry_Sheet1.Columns.Get(1).Width = 250.0!
        sprEntry_Sheet1.Columns.Get(2).Locked = True
        sprEntry_Sheet1.Columns.Get(2).Width = 204.0!
        sprEntry_Sheet1.Columns.Get(3).Width = 120.0!
        sprEntry_Sheet1.Columns.Get(4).Width = 173.0!
        sprEntry_Sheet1.Columns.Get(5).Width = 105.0!
        sprEntry_Sheet1.Columns.Get(6).Locked = False
        sprEntry_Sheet1.Columns.Get(6).Visible = False
        sprEntry_Sheet1.Columns.Get(6).Width = 118.0!
        sprEntry_Sheet1.Columns.Get(7).Locked = True
        sprEntry_Sheet1.Columns.Get(7).Visible = False
        sprEntry_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        sprEntry_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        sprEntry_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        CType(sprEntry_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        sprEntry_Sheet1.RowHeader.Visible = False
        sprEntry_Sheet1.Rows.Get(0).Height = 24.0!
        sprEntry_Sheet1.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(1).Height = 24.0!
        sprEntry_Sheet1.Rows.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(2).Height = 24.0!
        sprEntry_Sheet1.Rows.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(3).Height = 24.0!
        sprEntry_Sheet1.Rows.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(4).Height = 24.0!
        sprEntry_Sheet1.Rows.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(5).Height = 24.0!
        sprEntry_Sheet1.Rows.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        sprEntry_Sheet1.Rows.Get(6).Height = 26.0!
        sprEntry_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        sprEntry_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        sprEntry_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(1260, 670)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 17)
        Me.Label23.TabIndex = 90
        Me.Label23.Text = "Unmatch"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(1260, 649)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 17)
        Me.Label20.TabIndex = 89
        Me.Label20.Text = "No Challan"
        '
        'lblUnmatch
        '
        Me.lblUnmatch.BackColor = System.Drawing.Color.White
        Me.lblUnmatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUnmatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnmatch.ForeColor = System.Drawing.Color.Purple
        Me.lblUnmatch.Location = New System.Drawing.Point(1239, 670)
        Me.lblUnmatch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnmatch.Name = "lblUnmatch"
        Me.lblUnmatch.Size = New System.Drawing.Size(17, 16)
        Me.lblUnmatch.TabIndex = 88
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Purple
        Me.Label18.Location = New System.Drawing.Point(1239, 649)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 16)
        Me.Label18.TabIndex = 87
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(1127, 670)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 17)
        Me.Label22.TabIndex = 86
        Me.Label22.Text = "Partial Match"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(1013, 670)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 17)
        Me.Label21.TabIndex = 85
        Me.Label21.Text = "Match"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(1013, 649)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(167, 17)
        Me.Label16.TabIndex = 84
        Me.Label16.Text = "Challan Generated / Paid"
        '
        'lblPartialMAtch
        '
        Me.lblPartialMAtch.BackColor = System.Drawing.Color.LightPink
        Me.lblPartialMAtch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPartialMAtch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartialMAtch.ForeColor = System.Drawing.Color.Purple
        Me.lblPartialMAtch.Location = New System.Drawing.Point(1107, 670)
        Me.lblPartialMAtch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPartialMAtch.Name = "lblPartialMAtch"
        Me.lblPartialMAtch.Size = New System.Drawing.Size(17, 16)
        Me.lblPartialMAtch.TabIndex = 83
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(901, 670)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 17)
        Me.Label8.TabIndex = 82
        Me.Label8.Text = "Challan Color"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(901, 649)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 17)
        Me.Label7.TabIndex = 81
        Me.Label7.Text = "Trans. Color"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.PaleGreen
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Purple
        Me.Label6.Location = New System.Drawing.Point(995, 649)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 16)
        Me.Label6.TabIndex = 80
        '
        'lblMatch
        '
        Me.lblMatch.BackColor = System.Drawing.Color.PaleGreen
        Me.lblMatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatch.ForeColor = System.Drawing.Color.Purple
        Me.lblMatch.Location = New System.Drawing.Point(995, 670)
        Me.lblMatch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMatch.Name = "lblMatch"
        Me.lblMatch.Size = New System.Drawing.Size(17, 16)
        Me.lblMatch.TabIndex = 79
        '
        'txtChallanTotal
        '
        Me.txtChallanTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtChallanTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChallanTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChallanTotal.Location = New System.Drawing.Point(781, 661)
        Me.txtChallanTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChallanTotal.Name = "txtChallanTotal"
        Me.txtChallanTotal.Size = New System.Drawing.Size(111, 23)
        Me.txtChallanTotal.TabIndex = 78
        Me.txtChallanTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(777, 646)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 17)
        Me.Label11.TabIndex = 77
        Me.Label11.Text = "Challan Amt Total"
        '
        'txtTDSTotal
        '
        Me.txtTDSTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTDSTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTDSTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDSTotal.Location = New System.Drawing.Point(647, 661)
        Me.txtTDSTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTDSTotal.Name = "txtTDSTotal"
        Me.txtTDSTotal.Size = New System.Drawing.Size(111, 23)
        Me.txtTDSTotal.TabIndex = 76
        Me.txtTDSTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtPaidTotal
        '
        Me.txtAmtPaidTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtAmtPaidTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtPaidTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtPaidTotal.Location = New System.Drawing.Point(536, 661)
        Me.txtAmtPaidTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmtPaidTotal.Name = "txtAmtPaidTotal"
        Me.txtAmtPaidTotal.Size = New System.Drawing.Size(106, 23)
        Me.txtAmtPaidTotal.TabIndex = 75
        Me.txtAmtPaidTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(643, 646)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(132, 17)
        Me.Label10.TabIndex = 74
        Me.Label10.Text = "Total Tax Deducted"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(532, 646)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 18)
        Me.Label9.TabIndex = 73
        Me.Label9.Text = "Total Amt. Paid"
        '
        'btnVerifyChallan
        '
        Me.btnVerifyChallan.BackColor = System.Drawing.Color.Transparent
        Me.btnVerifyChallan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnVerifyChallan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerifyChallan.Image = CType(resources.GetObject("btnVerifyChallan.Image"), System.Drawing.Image)
        Me.btnVerifyChallan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVerifyChallan.Location = New System.Drawing.Point(395, 656)
        Me.btnVerifyChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVerifyChallan.Name = "btnVerifyChallan"
        Me.btnVerifyChallan.Size = New System.Drawing.Size(129, 31)
        Me.btnVerifyChallan.TabIndex = 72
        Me.btnVerifyChallan.Text = "Verify Challan"
        Me.btnVerifyChallan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVerifyChallan.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(1429, 7)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 31)
        Me.btnClose.TabIndex = 71
        Me.btnClose.Text = "&Close "
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnDownloadChallan
        '
        Me.btnDownloadChallan.BackColor = System.Drawing.Color.Transparent
        Me.btnDownloadChallan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDownloadChallan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownloadChallan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDownloadChallan.Location = New System.Drawing.Point(145, 656)
        Me.btnDownloadChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDownloadChallan.Name = "btnDownloadChallan"
        Me.btnDownloadChallan.Size = New System.Drawing.Size(140, 31)
        Me.btnDownloadChallan.TabIndex = 70
        Me.btnDownloadChallan.Text = "Download Challan"
        Me.btnDownloadChallan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnDownloadChallan, "Select IncomeTax / NSDL from list")
        Me.btnDownloadChallan.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(3, 656)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(139, 31)
        Me.btnSave.TabIndex = 69
        Me.btnSave.Text = "&Save Challans"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.sprChallan)
        Me.Panel4.Location = New System.Drawing.Point(3, 694)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1349, 336)
        Me.Panel4.TabIndex = 68
        '
        'sprChallan
        '
        Me.sprChallan.About = "3.0.2004.2005"
        Me.sprChallan.AccessibleDescription = "sprChallan, Sheet1, Row 0, Column 0, "
        Me.sprChallan.BackColor = System.Drawing.Color.White
        Me.sprChallan.ContextMenuStrip = Me.ContextMenuChallan
        Me.sprChallan.EditModeReplace = True
        Me.sprChallan.Location = New System.Drawing.Point(11, 4)
        Me.sprChallan.Margin = New System.Windows.Forms.Padding(4)
        Me.sprChallan.Name = "sprChallan"
        Me.sprChallan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprChallan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChallan_Sheet1})
        Me.sprChallan.Size = New System.Drawing.Size(1327, 296)
        Me.sprChallan.TabIndex = 0
        Challan_TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        Challan_TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Challan_TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprChallan.TextTipAppearance = Challan_TipAppearance1
        Me.sprChallan.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'ContextMenuChallan
        '
        Me.ContextMenuChallan.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuChallan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EPaymentToIncomeTaxPortalToolStripMenuItem, Me.mnuDownloadChallanFilefromDIT, Me.PreviewChallanToolStripMenuItem, Me.DeleteChallanToolStripMenuItem, Me.PreviewPrintTableToolStripMenuItem1, Me.ExportToExcelToolStripMenuItem1, Me.ReceivingBankMasterToolStripMenuItem, Me.RefreshReceivingBankDropdownToolStripMenuItem, Me.ViewBINDetailsToolStripMenuItem, Me.LoadAllQuaterChallanToolStripMenuItem})
        Me.ContextMenuChallan.Name = "ContextMenuChallan"
        Me.ContextMenuChallan.Size = New System.Drawing.Size(342, 244)
        '
        'EPaymentToIncomeTaxPortalToolStripMenuItem
        '
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem.Name = "EPaymentToIncomeTaxPortalToolStripMenuItem"
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.EPaymentToIncomeTaxPortalToolStripMenuItem.Text = "E-Payment to IncomeTax Portal"
        '
        'mnuDownloadChallanFilefromDIT
        '
        Me.mnuDownloadChallanFilefromDIT.Name = "mnuDownloadChallanFilefromDIT"
        Me.mnuDownloadChallanFilefromDIT.Size = New System.Drawing.Size(341, 24)
        Me.mnuDownloadChallanFilefromDIT.Text = "Download Challan File from Income Tax"
        '
        'PreviewChallanToolStripMenuItem
        '
        Me.PreviewChallanToolStripMenuItem.Name = "PreviewChallanToolStripMenuItem"
        Me.PreviewChallanToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.PreviewChallanToolStripMenuItem.Text = "Preview / Print Challan"
        '
        'DeleteChallanToolStripMenuItem
        '
        Me.DeleteChallanToolStripMenuItem.Name = "DeleteChallanToolStripMenuItem"
        Me.DeleteChallanToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.DeleteChallanToolStripMenuItem.Text = "Delete Challan"
        '
        'PreviewPrintTableToolStripMenuItem1
        '
        Me.PreviewPrintTableToolStripMenuItem1.Name = "PreviewPrintTableToolStripMenuItem1"
        Me.PreviewPrintTableToolStripMenuItem1.Size = New System.Drawing.Size(341, 24)
        Me.PreviewPrintTableToolStripMenuItem1.Text = "Preview / Print Table"
        '
        'ExportToExcelToolStripMenuItem1
        '
        Me.ExportToExcelToolStripMenuItem1.Name = "ExportToExcelToolStripMenuItem1"
        Me.ExportToExcelToolStripMenuItem1.Size = New System.Drawing.Size(341, 24)
        Me.ExportToExcelToolStripMenuItem1.Text = "Export To Excel"
        '
        'ReceivingBankMasterToolStripMenuItem
        '
        Me.ReceivingBankMasterToolStripMenuItem.Name = "ReceivingBankMasterToolStripMenuItem"
        Me.ReceivingBankMasterToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.ReceivingBankMasterToolStripMenuItem.Text = "Receiving Bank Master"
        '
        'RefreshReceivingBankDropdownToolStripMenuItem
        '
        Me.RefreshReceivingBankDropdownToolStripMenuItem.Name = "RefreshReceivingBankDropdownToolStripMenuItem"
        Me.RefreshReceivingBankDropdownToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.RefreshReceivingBankDropdownToolStripMenuItem.Text = "Refresh Receiving Bank Dropdown"
        '
        'ViewBINDetailsToolStripMenuItem
        '
        Me.ViewBINDetailsToolStripMenuItem.Name = "ViewBINDetailsToolStripMenuItem"
        Me.ViewBINDetailsToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.ViewBINDetailsToolStripMenuItem.Text = "View BIN Details"
        '
        'LoadAllQuaterChallanToolStripMenuItem
        '
        Me.LoadAllQuaterChallanToolStripMenuItem.Name = "LoadAllQuaterChallanToolStripMenuItem"
        Me.LoadAllQuaterChallanToolStripMenuItem.Size = New System.Drawing.Size(341, 24)
        Me.LoadAllQuaterChallanToolStripMenuItem.Text = "Load All Quater Challan"
        '
        'sprChallan_Sheet1
        '
        Me.sprChallan_Sheet1.Reset()
        Me.sprChallan_Sheet1.SheetName = "Sheet1"
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprChallan_Sheet1.ColumnCount = 30
        Me.sprChallan_Sheet1.RowCount = 5
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Match Status"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Challan ID"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Updation Mode"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Section Code"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Total tax Deducted "
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Surcharge"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "Health & Edu. Cess"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Total Interest"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Total Fees"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Total Penalty"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Total of Deposit Amount as per Challan/Total Amount adjusted through Book Adjustm" & _
    "ent (Total of values in B+C+D+E)"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Mode of payment of tax (by way of challan/by way of book adjustment)"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "BSR Code / 137 Receipt No"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Challan No/ DDO Serial No of 137"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "Date of Deposite"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "Minor Head"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 16).ForeColor = System.Drawing.Color.Maroon
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "Interest Corr. to Regular Statement"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 17).ForeColor = System.Drawing.Color.Maroon
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "Other Corr. to Regular Statement"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "Major Head"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "Utilization in Current Period"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Pending Balance"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Last Total Tax Deposited"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "Last BSR Code / 24G Receipt No"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "Last Challan No/ DDO Serial No of 24G"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "Last Date of Deposite"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "Challan Date"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "Cheque No"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "Cheque Date"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 28).Value = "Drown on Bank"
        Me.sprChallan_Sheet1.ColumnHeader.Cells.Get(0, 29).Value = "Receiving Bank Branch Name"
        Me.sprChallan_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprChallan_Sheet1.ColumnHeader.Rows.Get(0).Height = 82.0!
        Me.sprChallan_Sheet1.Columns.Get(0).Label = "Match Status"
        Me.sprChallan_Sheet1.Columns.Get(0).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(0).Width = 39.0!
        Me.sprChallan_Sheet1.Columns.Get(1).Label = "Challan ID"
        Me.sprChallan_Sheet1.Columns.Get(1).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(1).Width = 45.0!
        Challan_ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType4.Items = New String() {"Update", "Add"}
        Me.sprChallan_Sheet1.Columns.Get(2).CellType = Challan_ComboBoxCellType4
        Me.sprChallan_Sheet1.Columns.Get(2).Label = "Updation Mode"
        Me.sprChallan_Sheet1.Columns.Get(2).Width = 56.0!
        Challan_ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType5.Editable = True
        Challan_ComboBoxCellType5.Items = New String() {"1001", "1002", "1003", "1032"}
        Challan_ComboBoxCellType5.ListWidth = 0
        Challan_ComboBoxCellType5.MaxDrop = 25
        Me.sprChallan_Sheet1.Columns.Get(3).CellType = Challan_ComboBoxCellType5
        Me.sprChallan_Sheet1.Columns.Get(3).Label = "Section Code"
        Me.sprChallan_Sheet1.Columns.Get(3).Locked = False
        Me.sprChallan_Sheet1.Columns.Get(3).Width = 80.0!
        Me.sprChallan_Sheet1.Columns.Get(4).Label = "Total tax Deducted "
        Me.sprChallan_Sheet1.Columns.Get(4).Width = 70.0!
        Me.sprChallan_Sheet1.Columns.Get(5).Label = "Surcharge"
        Me.sprChallan_Sheet1.Columns.Get(5).Width = 59.0!
        Me.sprChallan_Sheet1.Columns.Get(6).Label = "Health & Edu. Cess"
        Me.sprChallan_Sheet1.Columns.Get(6).Width = 57.0!
        Me.sprChallan_Sheet1.Columns.Get(7).Label = "Total Interest"
        Me.sprChallan_Sheet1.Columns.Get(7).Width = 55.0!
        Me.sprChallan_Sheet1.Columns.Get(8).Label = "Total Fees"
        Me.sprChallan_Sheet1.Columns.Get(8).Width = 56.0!
        Me.sprChallan_Sheet1.Columns.Get(9).Label = "Total Penalty"
        Me.sprChallan_Sheet1.Columns.Get(9).Width = 51.0!
        Me.sprChallan_Sheet1.Columns.Get(10).Label = "Total of Deposit Amount as per Challan/Total Amount adjusted through Book Adjustm" & _
    "ent (Total of values in B+C+D+E)"
        Me.sprChallan_Sheet1.Columns.Get(10).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(10).Width = 122.0!
        Challan_ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType6.ItemData = New String() {"C", "B"}
        Challan_ComboBoxCellType6.Items = New String() {"Challan", "Book Adjustment"}
        Challan_ComboBoxCellType6.ListWidth = 100
        Me.sprChallan_Sheet1.Columns.Get(11).CellType = Challan_ComboBoxCellType6
        Me.sprChallan_Sheet1.Columns.Get(11).Label = "Mode of payment of tax (by way of challan/by way of book adjustment)"
        Me.sprChallan_Sheet1.Columns.Get(11).Width = 123.0!
        Me.sprChallan_Sheet1.Columns.Get(12).CellType = Challan_TextCellType11
        Me.sprChallan_Sheet1.Columns.Get(12).Label = "BSR Code / 137 Receipt No"
        Me.sprChallan_Sheet1.Columns.Get(12).Width = 87.0!
        Me.sprChallan_Sheet1.Columns.Get(13).CellType = Challan_TextCellType12
        Me.sprChallan_Sheet1.Columns.Get(13).Label = "Challan No/ DDO Serial No of 137"
        Me.sprChallan_Sheet1.Columns.Get(13).Width = 93.0!
        Challan_DateTimeCellType5.Calendar = CType(resources.GetObject("DateTimeCellType5.Calendar"), System.Globalization.Calendar)
        Challan_DateTimeCellType5.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Challan_DateTimeCellType5.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        Challan_DateTimeCellType5.DateDefault = New Date(2015, 1, 28, 19, 23, 30, 0)
        Challan_DateTimeCellType5.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        Challan_DateTimeCellType5.TimeDefault = New Date(2015, 1, 28, 19, 23, 30, 0)
        Challan_DateTimeCellType5.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(14).CellType = Challan_DateTimeCellType5
        Me.sprChallan_Sheet1.Columns.Get(14).Label = "Date of Deposite"
        Me.sprChallan_Sheet1.Columns.Get(14).Width = 71.0!
        Challan_ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType7.Editable = True
        Challan_ComboBoxCellType7.ItemData = New String() {"100", "200", "400"}
        Challan_ComboBoxCellType7.Items = New String() {"100-Advance Tax", "200- TDS payable by taxpayer", "400-TDS regular assessment (Raised by I. T, Dept.)"}
        Challan_ComboBoxCellType7.ListWidth = 300
        Me.sprChallan_Sheet1.Columns.Get(15).CellType = Challan_ComboBoxCellType7
        Me.sprChallan_Sheet1.Columns.Get(15).Label = "Minor Head"
        Me.sprChallan_Sheet1.Columns.Get(15).Width = 97.0!
        Challan_NumberCellType7.DecimalPlaces = 0
        Challan_NumberCellType7.MaximumValue = 100000000000.0R
        Challan_NumberCellType7.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(16).CellType = Challan_NumberCellType7
        Me.sprChallan_Sheet1.Columns.Get(16).Label = "Interest Corr. to Regular Statement"
        Me.sprChallan_Sheet1.Columns.Get(16).Width = 97.0!
        Challan_NumberCellType8.DecimalPlaces = 0
        Challan_NumberCellType8.MaximumValue = 1000000000000.0R
        Challan_NumberCellType8.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(17).CellType = Challan_NumberCellType8
        Me.sprChallan_Sheet1.Columns.Get(17).Label = "Other Corr. to Regular Statement"
        Me.sprChallan_Sheet1.Columns.Get(17).Width = 102.0!
        Challan_ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType8.Items = New String() {"020-Company", "021-NonCompany"}
        Challan_ComboBoxCellType8.ListWidth = 100
        Me.sprChallan_Sheet1.Columns.Get(18).CellType = Challan_ComboBoxCellType8
        Me.sprChallan_Sheet1.Columns.Get(18).Label = "Major Head"
        Me.sprChallan_Sheet1.Columns.Get(18).Locked = False
        Challan_NumberCellType9.DecimalPlaces = 2
        Challan_NumberCellType9.MaximumValue = 999999999999.99R
        Challan_NumberCellType9.MinimumValue = -9999999999.99R
        Me.sprChallan_Sheet1.Columns.Get(19).CellType = Challan_NumberCellType9
        Me.sprChallan_Sheet1.Columns.Get(19).Label = "Utilization in Current Period"
        Me.sprChallan_Sheet1.Columns.Get(19).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(19).Width = 89.0!
        Challan_NumberCellType10.DecimalPlaces = 2
        Challan_NumberCellType10.MaximumValue = 999999999999.99R
        Challan_NumberCellType10.MinimumValue = -9999999999.99R
        Me.sprChallan_Sheet1.Columns.Get(20).CellType = Challan_NumberCellType10
        Me.sprChallan_Sheet1.Columns.Get(20).Label = "Pending Balance"
        Me.sprChallan_Sheet1.Columns.Get(20).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(20).Width = 78.0!
        Challan_NumberCellType11.DecimalPlaces = 0
        Challan_NumberCellType11.MaximumValue = 1000000000000.0R
        Challan_NumberCellType11.MinimumValue = 0.0R
        Me.sprChallan_Sheet1.Columns.Get(21).CellType = Challan_NumberCellType11
        Me.sprChallan_Sheet1.Columns.Get(21).Label = "Last Total Tax Deposited"
        Me.sprChallan_Sheet1.Columns.Get(21).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(21).Width = 90.0!
        Me.sprChallan_Sheet1.Columns.Get(22).Label = "Last BSR Code / 24G Receipt No"
        Me.sprChallan_Sheet1.Columns.Get(22).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(22).Width = 102.0!
        Me.sprChallan_Sheet1.Columns.Get(23).Label = "Last Challan No/ DDO Serial No of 24G"
        Me.sprChallan_Sheet1.Columns.Get(23).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(23).Width = 120.0!
        Me.sprChallan_Sheet1.Columns.Get(24).Label = "Last Date of Deposite"
        Me.sprChallan_Sheet1.Columns.Get(24).Locked = True
        Me.sprChallan_Sheet1.Columns.Get(24).Width = 71.0!
        Challan_DateTimeCellType6.Calendar = CType(resources.GetObject("DateTimeCellType6.Calendar"), System.Globalization.Calendar)
        Challan_DateTimeCellType6.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Challan_DateTimeCellType6.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        Challan_DateTimeCellType6.DateDefault = New Date(2015, 1, 27, 19, 9, 42, 0)
        Challan_DateTimeCellType6.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        Challan_DateTimeCellType6.TimeDefault = New Date(2015, 1, 27, 19, 9, 42, 0)
        Challan_DateTimeCellType6.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(25).CellType = Challan_DateTimeCellType6
        Me.sprChallan_Sheet1.Columns.Get(25).Label = "Challan Date"
        Me.sprChallan_Sheet1.Columns.Get(26).CellType = Challan_TextCellType13
        Me.sprChallan_Sheet1.Columns.Get(26).Label = "Cheque No"
        Challan_DateTimeCellType7.Calendar = CType(resources.GetObject("DateTimeCellType7.Calendar"), System.Globalization.Calendar)
        Challan_DateTimeCellType7.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Challan_DateTimeCellType7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        Challan_DateTimeCellType7.DateDefault = New Date(2015, 1, 27, 19, 10, 8, 0)
        Challan_DateTimeCellType7.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        Challan_DateTimeCellType7.TimeDefault = New Date(2015, 1, 27, 19, 10, 8, 0)
        Challan_DateTimeCellType7.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprChallan_Sheet1.Columns.Get(27).CellType = Challan_DateTimeCellType7
        Me.sprChallan_Sheet1.Columns.Get(27).Label = "Cheque Date"
        Me.sprChallan_Sheet1.Columns.Get(28).CellType = Challan_TextCellType14
        Me.sprChallan_Sheet1.Columns.Get(28).Label = "Drown on Bank"
        Challan_ComboBoxCellType9.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Challan_ComboBoxCellType9.ListWidth = 300
        Me.sprChallan_Sheet1.Columns.Get(29).CellType = Challan_ComboBoxCellType9
        Me.sprChallan_Sheet1.Columns.Get(29).Label = "Receiving Bank Branch Name"
        Me.sprChallan_Sheet1.Columns.Get(29).Width = 90.0!
        Me.sprChallan_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CType(Me.sprChallan_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprChallan_Sheet1.RowHeader.Columns.Get(0).Width = 27.0!
        Me.sprChallan_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprChallan_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprChallan_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprChallan_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprChallan_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnF12
        '
        Me.btnF12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF12.Location = New System.Drawing.Point(1287, 5)
        Me.btnF12.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF12.Name = "btnF12"
        Me.btnF12.Size = New System.Drawing.Size(51, 30)
        Me.btnF12.TabIndex = 67
        Me.btnF12.Text = "F12"
        Me.ToolTip1.SetToolTip(Me.btnF12, "Annual Salary Details")
        Me.btnF12.UseVisualStyleBackColor = True
        '
        'btnF11
        '
        Me.btnF11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF11.Location = New System.Drawing.Point(1235, 5)
        Me.btnF11.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF11.Name = "btnF11"
        Me.btnF11.Size = New System.Drawing.Size(51, 30)
        Me.btnF11.TabIndex = 66
        Me.btnF11.Text = "F11"
        Me.btnF11.UseVisualStyleBackColor = True
        '
        'btnF10
        '
        Me.btnF10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF10.Location = New System.Drawing.Point(1183, 5)
        Me.btnF10.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF10.Name = "btnF10"
        Me.btnF10.Size = New System.Drawing.Size(51, 30)
        Me.btnF10.TabIndex = 65
        Me.btnF10.Text = "F10"
        Me.ToolTip1.SetToolTip(Me.btnF10, "Open Form 27A")
        Me.btnF10.UseVisualStyleBackColor = True
        '
        'btnF9
        '
        Me.btnF9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF9.Location = New System.Drawing.Point(1139, 5)
        Me.btnF9.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF9.Name = "btnF9"
        Me.btnF9.Size = New System.Drawing.Size(43, 30)
        Me.btnF9.TabIndex = 64
        Me.btnF9.Text = "F9"
        Me.ToolTip1.SetToolTip(Me.btnF9, "Generate FVU (e-TDS File)")
        Me.btnF9.UseVisualStyleBackColor = True
        '
        'btnF8
        '
        Me.btnF8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF8.Location = New System.Drawing.Point(1095, 5)
        Me.btnF8.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF8.Name = "btnF8"
        Me.btnF8.Size = New System.Drawing.Size(43, 30)
        Me.btnF8.TabIndex = 63
        Me.btnF8.Text = "F8"
        Me.ToolTip1.SetToolTip(Me.btnF8, "Download Challan File")
        Me.btnF8.UseVisualStyleBackColor = True
        '
        'btnF7
        '
        Me.btnF7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF7.Location = New System.Drawing.Point(1051, 5)
        Me.btnF7.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF7.Name = "btnF7"
        Me.btnF7.Size = New System.Drawing.Size(43, 30)
        Me.btnF7.TabIndex = 62
        Me.btnF7.Text = "F7"
        Me.ToolTip1.SetToolTip(Me.btnF7, "New Transaction")
        Me.btnF7.UseVisualStyleBackColor = True
        '
        'btnF6
        '
        Me.btnF6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnF6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnF6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF6.Location = New System.Drawing.Point(1007, 5)
    End Sub
End Class
