Partial Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssesseeIndex))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Me.lbl24Q1R.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24Q1R.Name = "lbl24Q1R"
        Me.lbl24Q1R.Size = New System.Drawing.Size(15, 14)
        Me.lbl24Q1R.TabIndex = 31
        '
        'lbl27EQ4
        '
        Me.lbl27EQ4.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl27EQ4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27EQ4.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27EQ4.Location = New System.Drawing.Point(205, 103)
        Me.lbl27EQ4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27EQ4.Name = "lbl27EQ4"
        Me.lbl27EQ4.Size = New System.Drawing.Size(15, 14)
        Me.lbl27EQ4.TabIndex = 30
        '
        'lbl27EQ3
        '
        Me.lbl27EQ3.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl27EQ3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27EQ3.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27EQ3.Location = New System.Drawing.Point(176, 103)
        Me.lbl27EQ3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27EQ3.Name = "lbl27EQ3"
        Me.lbl27EQ3.Size = New System.Drawing.Size(15, 14)
        Me.lbl27EQ3.TabIndex = 29
        '
        'lbl27EQ2
        '
        Me.lbl27EQ2.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl27EQ2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27EQ2.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27EQ2.Location = New System.Drawing.Point(147, 103)
        Me.lbl27EQ2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27EQ2.Name = "lbl27EQ2"
        Me.lbl27EQ2.Size = New System.Drawing.Size(15, 14)
        Me.lbl27EQ2.TabIndex = 28
        '
        'lbl27EQ1
        '
        Me.lbl27EQ1.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl27EQ1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27EQ1.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27EQ1.Location = New System.Drawing.Point(115, 103)
        Me.lbl27EQ1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27EQ1.Name = "lbl27EQ1"
        Me.lbl27EQ1.Size = New System.Drawing.Size(15, 14)
        Me.lbl27EQ1.TabIndex = 27
        '
        'lbl27Q4
        '
        Me.lbl27Q4.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl27Q4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27Q4.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27Q4.Location = New System.Drawing.Point(205, 127)
        Me.lbl27Q4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27Q4.Name = "lbl27Q4"
        Me.lbl27Q4.Size = New System.Drawing.Size(15, 14)
        Me.lbl27Q4.TabIndex = 26
        '
        'lbl27Q3
        '
        Me.lbl27Q3.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl27Q3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27Q3.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27Q3.Location = New System.Drawing.Point(176, 126)
        Me.lbl27Q3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27Q3.Name = "lbl27Q3"
        Me.lbl27Q3.Size = New System.Drawing.Size(15, 14)
        Me.lbl27Q3.TabIndex = 25
        '
        'lbl27Q2
        '
        Me.lbl27Q2.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl27Q2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27Q2.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27Q2.Location = New System.Drawing.Point(147, 126)
        Me.lbl27Q2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27Q2.Name = "lbl27Q2"
        Me.lbl27Q2.Size = New System.Drawing.Size(15, 14)
        Me.lbl27Q2.TabIndex = 24
        '
        'lbl27Q1
        '
        Me.lbl27Q1.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl27Q1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl27Q1.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl27Q1.Location = New System.Drawing.Point(115, 126)
        Me.lbl27Q1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl27Q1.Name = "lbl27Q1"
        Me.lbl27Q1.Size = New System.Drawing.Size(15, 14)
        Me.lbl27Q1.TabIndex = 23
        '
        'lbl26Q4
        '
        Me.lbl26Q4.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl26Q4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl26Q4.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl26Q4.Location = New System.Drawing.Point(205, 81)
        Me.lbl26Q4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl26Q4.Name = "lbl26Q4"
        Me.lbl26Q4.Size = New System.Drawing.Size(15, 14)
        Me.lbl26Q4.TabIndex = 22
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(11, 52)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(111, 18)
        Me.Label80.TabIndex = 6
        Me.Label80.Text = "TAN && ITD Pwd"
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.Location = New System.Drawing.Point(12, 53)
        Me.Label202.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(132, 20)
        Me.Label202.TabIndex = 76
        Me.Label202.Text = "States-RCC List"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(147, 665)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(244, 30)
        Me.btnSave.TabIndex = 47
        Me.btnSave.Text = "Save Assessee Info"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(400, 665)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(244, 30)
        Me.btnCancel.TabIndex = 48
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnModify
        '
        Me.btnModify.BackColor = System.Drawing.Color.Transparent
        Me.btnModify.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnModify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModify.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModify.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModify.Location = New System.Drawing.Point(1120, 42)
        Me.btnModify.Margin = New System.Windows.Forms.Padding(4)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(244, 32)
        Me.btnModify.TabIndex = 46
        Me.btnModify.Text = "Modify Assessee Info"
        Me.btnModify.UseVisualStyleBackColor = False
        '
        'optTCS
        '
        Me.optTCS.AutoSize = True
        Me.optTCS.BackColor = System.Drawing.Color.Transparent
        Me.optTCS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optTCS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTCS.Location = New System.Drawing.Point(372, 12)
        Me.optTCS.Margin = New System.Windows.Forms.Padding(4)
        Me.optTCS.Name = "optTCS"
        Me.optTCS.Size = New System.Drawing.Size(62, 24)
        Me.optTCS.TabIndex = 20
        Me.optTCS.TabStop = True
        Me.optTCS.Text = "TCS"
        Me.ToolTip1.SetToolTip(Me.optTCS, "TCS Computation")
        Me.optTCS.UseVisualStyleBackColor = False
        '
        'btnTDSComputation
        '
        Me.btnTDSComputation.BackColor = System.Drawing.Color.Transparent
        Me.btnTDSComputation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTDSComputation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTDSComputation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTDSComputation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTDSComputation.Location = New System.Drawing.Point(8, 37)
        Me.btnTDSComputation.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTDSComputation.Name = "btnTDSComputation"
        Me.btnTDSComputation.Size = New System.Drawing.Size(424, 32)
        Me.btnTDSComputation.TabIndex = 21
        Me.btnTDSComputation.Text = "TDS/TCS Computation && FVU Generation"
        Me.btnTDSComputation.UseVisualStyleBackColor = False
        '
        'optSal
        '
        Me.optSal.AutoSize = True
        Me.optSal.BackColor = System.Drawing.Color.Transparent
        Me.optSal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optSal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSal.Location = New System.Drawing.Point(8, 12)
        Me.optSal.Margin = New System.Windows.Forms.Padding(4)
        Me.optSal.Name = "optSal"
        Me.optSal.Size = New System.Drawing.Size(76, 24)
        Me.optSal.TabIndex = 17
        Me.optSal.TabStop = True
        Me.optSal.Text = "Salary"
        Me.ToolTip1.SetToolTip(Me.optSal, "Salary TDS Computation")
        Me.optSal.UseVisualStyleBackColor = False
        '
        'optNonSal
        '
        Me.optNonSal.AutoSize = True
        Me.optNonSal.BackColor = System.Drawing.Color.Transparent
        Me.optNonSal.Checked = True
        Me.optNonSal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optNonSal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNonSal.Location = New System.Drawing.Point(95, 12)
        Me.optNonSal.Margin = New System.Windows.Forms.Padding(4)
        Me.optNonSal.Name = "optNonSal"
        Me.optNonSal.Size = New System.Drawing.Size(112, 24)
        Me.optNonSal.TabIndex = 18
        Me.optNonSal.TabStop = True
        Me.optNonSal.Text = "Non-Salary"
        Me.ToolTip1.SetToolTip(Me.optNonSal, "Non Salary TDS Computation")
        Me.optNonSal.UseVisualStyleBackColor = False
        '
        'optNonRes
        '
        Me.optNonRes.AutoSize = True
        Me.optNonRes.BackColor = System.Drawing.Color.Transparent
        Me.optNonRes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optNonRes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNonRes.Location = New System.Drawing.Point(219, 12)
        Me.optNonRes.Margin = New System.Windows.Forms.Padding(4)
        Me.optNonRes.Name = "optNonRes"
        Me.optNonRes.Size = New System.Drawing.Size(144, 24)
        Me.optNonRes.TabIndex = 19
        Me.optNonRes.TabStop = True
        Me.optNonRes.Text = "Non-Residence"
        Me.ToolTip1.SetToolTip(Me.optNonRes, "Non-Residence TDS Computation")
        Me.optNonRes.UseVisualStyleBackColor = False
        '
        'grpComputation
        '
        Me.grpComputation.BackColor = System.Drawing.Color.Transparent
        Me.grpComputation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpComputation.Controls.Add(Me.optTCS)
        Me.grpComputation.Controls.Add(Me.btnTDSComputation)
        Me.grpComputation.Controls.Add(Me.optSal)
        Me.grpComputation.Controls.Add(Me.optNonSal)
        Me.grpComputation.Controls.Add(Me.optNonRes)
        Me.grpComputation.Location = New System.Drawing.Point(7, 694)
        Me.grpComputation.Margin = New System.Windows.Forms.Padding(4)
        Me.grpComputation.Name = "grpComputation"
        Me.grpComputation.Padding = New System.Windows.Forms.Padding(4)
        Me.grpComputation.Size = New System.Drawing.Size(444, 70)
        Me.grpComputation.TabIndex = 49
        Me.grpComputation.TabStop = False
        '
        'lbl26Q3
        '
        Me.lbl26Q3.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl26Q3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl26Q3.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl26Q3.Location = New System.Drawing.Point(176, 81)
        Me.lbl26Q3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl26Q3.Name = "lbl26Q3"
        Me.lbl26Q3.Size = New System.Drawing.Size(15, 14)
        Me.lbl26Q3.TabIndex = 21
        '
        'lbl26Q2
        '
        Me.lbl26Q2.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl26Q2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl26Q2.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl26Q2.Location = New System.Drawing.Point(147, 81)
        Me.lbl26Q2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl26Q2.Name = "lbl26Q2"
        Me.lbl26Q2.Size = New System.Drawing.Size(15, 14)
        Me.lbl26Q2.TabIndex = 20
        '
        'lbl26Q1
        '
        Me.lbl26Q1.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl26Q1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl26Q1.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl26Q1.Location = New System.Drawing.Point(115, 81)
        Me.lbl26Q1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl26Q1.Name = "lbl26Q1"
        Me.lbl26Q1.Size = New System.Drawing.Size(15, 14)
        Me.lbl26Q1.TabIndex = 19
        '
        'lbl24Q4
        '
        Me.lbl24Q4.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24Q4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24Q4.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24Q4.Location = New System.Drawing.Point(205, 60)
        Me.lbl24Q4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24Q4.Name = "lbl24Q4"
        Me.lbl24Q4.Size = New System.Drawing.Size(15, 14)
        Me.lbl24Q4.TabIndex = 18
        '
        'lbl24Q3
        '
        Me.lbl24Q3.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24Q3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24Q3.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24Q3.Location = New System.Drawing.Point(176, 60)
        Me.lbl24Q3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24Q3.Name = "lbl24Q3"
        Me.lbl24Q3.Size = New System.Drawing.Size(15, 14)
        Me.lbl24Q3.TabIndex = 17
        '
        'lbl24Q2
        '
        Me.lbl24Q2.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24Q2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24Q2.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold)
        Me.lbl24Q2.Location = New System.Drawing.Point(147, 60)
        Me.lbl24Q2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24Q2.Name = "lbl24Q2"
        Me.lbl24Q2.Size = New System.Drawing.Size(15, 14)
        Me.lbl24Q2.TabIndex = 16
        '
        'lbl24Q1
        '
        Me.lbl24Q1.BackColor = System.Drawing.Color.SpringGreen
        Me.lbl24Q1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24Q1.Font = New System.Drawing.Font("Wingdings", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbl24Q1.Location = New System.Drawing.Point(115, 60)
        Me.lbl24Q1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl24Q1.Name = "lbl24Q1"
        Me.lbl24Q1.Size = New System.Drawing.Size(15, 14)
        Me.lbl24Q1.TabIndex = 15
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.Location = New System.Drawing.Point(198, 35)
        Me.Label121.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(31, 20)
        Me.Label121.TabIndex = 10
        Me.Label121.Text = "Q4"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(169, 35)
        Me.Label120.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(31, 20)
        Me.Label120.TabIndex = 9
        Me.Label120.Text = "Q3"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(140, 35)
        Me.Label119.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(31, 20)
        Me.Label119.TabIndex = 8
        Me.Label119.Text = "Q2"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.Location = New System.Drawing.Point(108, 35)
        Me.Label118.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(31, 20)
        Me.Label118.TabIndex = 7
        Me.Label118.Text = "Q1"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.Location = New System.Drawing.Point(7, 102)
        Me.Label117.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(95, 20)
        Me.Label117.TabIndex = 6
        Me.Label117.Text = "143 (27EQ)"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(8, 125)
        Me.Label116.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(84, 20)
        Me.Label116.TabIndex = 5
        Me.Label116.Text = "144 (27Q)"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(7, 80)
        Me.Label115.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(84, 20)
        Me.Label115.TabIndex = 4
        Me.Label115.Text = "140 (26Q)"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(7, 59)
        Me.Label114.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(84, 20)
        Me.Label114.TabIndex = 3
        Me.Label114.Text = "138 (24Q)"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(17, 11)
        Me.Label113.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(58, 18)
        Me.Label113.TabIndex = 2
        Me.Label113.Text = "Return"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(282, 11)
        Me.Label112.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(68, 18)
        Me.Label112.TabIndex = 1
        Me.Label112.Text = "Revised"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(134, 11)
        Me.Label111.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(66, 18)
        Me.Label111.TabIndex = 0
        Me.Label111.Text = "Original"
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(264, 106)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(59, 28)
        Me.btnClose.TabIndex = 23
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.Color.Blue
        Me.Label182.Location = New System.Drawing.Point(11, 76)
        Me.Label182.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(443, 20)
        Me.Label182.TabIndex = 22
        Me.Label182.Text = "Double Click the Image to apply Background Theme"
        '
        'txtDDORegNo
        '
        Me.txtDDORegNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDDORegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDDORegNo.Location = New System.Drawing.Point(632, 44)
        Me.txtDDORegNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDDORegNo.Name = "txtDDORegNo"
        Me.txtDDORegNo.Size = New System.Drawing.Size(246, 26)
        Me.txtDDORegNo.TabIndex = 80
        Me.ToolTip1.SetToolTip(Me.txtDDORegNo, resources.GetString("txtDDORegNo.ToolTip"))
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Location = New System.Drawing.Point(475, 48)
        Me.Label186.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(117, 20)
        Me.Label186.TabIndex = 79
        Me.Label186.Text = "DDO Reg. No."
        '
        'txtPAORegNo
        '
        Me.txtPAORegNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPAORegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAORegNo.Location = New System.Drawing.Point(140, 43)
        Me.txtPAORegNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAORegNo.Name = "txtPAORegNo"
        Me.txtPAORegNo.Size = New System.Drawing.Size(246, 26)
        Me.txtPAORegNo.TabIndex = 78
        Me.ToolTip1.SetToolTip(Me.txtPAORegNo, resources.GetString("txtPAORegNo.ToolTip"))
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Location = New System.Drawing.Point(13, 47)
        Me.Label185.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(113, 20)
        Me.Label185.TabIndex = 77
        Me.Label185.Text = "PAO Reg. No."
        '
        'txtDDOCode
        '
        Me.txtDDOCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDDOCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDDOCode.Location = New System.Drawing.Point(632, 16)
        Me.txtDDOCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDDOCode.Name = "txtDDOCode"
        Me.txtDDOCode.Size = New System.Drawing.Size(246, 26)
        Me.txtDDOCode.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.txtDDOCode, resources.GetString("txtDDOCode.ToolTip"))
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Location = New System.Drawing.Point(475, 20)
        Me.Label184.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(92, 20)
        Me.Label184.TabIndex = 75
        Me.Label184.Text = "DDO Code"
        '
        'txtPAOCode
        '
        Me.txtPAOCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPAOCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAOCode.Location = New System.Drawing.Point(140, 15)
        Me.txtPAOCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAOCode.Name = "txtPAOCode"
        Me.txtPAOCode.Size = New System.Drawing.Size(246, 26)
        Me.txtPAOCode.TabIndex = 74
        Me.ToolTip1.SetToolTip(Me.txtPAOCode, resources.GetString("txtPAOCode.ToolTip"))
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(13, 18)
        Me.Label183.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(88, 20)
        Me.Label183.TabIndex = 73
        Me.Label183.Text = "PAO Code"
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Location = New System.Drawing.Point(13, 76)
        Me.Label187.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(36, 20)
        Me.Label187.TabIndex = 81
        Me.Label187.Text = "AIN"
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.Location = New System.Drawing.Point(475, 146)
        Me.Label205.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(69, 20)
        Me.Label205.TabIndex = 82
        Me.Label205.Text = "Pincode"
        '
        'txtCITPincode
        '
        Me.txtCITPincode.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCITPincode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITPincode.Location = New System.Drawing.Point(633, 143)
        Me.txtCITPincode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCITPincode.Name = "txtCITPincode"
        Me.txtCITPincode.Size = New System.Drawing.Size(246, 26)
        Me.txtCITPincode.TabIndex = 83
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.Location = New System.Drawing.Point(13, 145)
        Me.Label204.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(38, 20)
        Me.Label204.TabIndex = 80
        Me.Label204.Text = "City"
        '
        'txtCITAddress
        '
        Me.txtCITAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCITAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITAddress.Location = New System.Drawing.Point(144, 80)
        Me.txtCITAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCITAddress.Multiline = True
        Me.txtCITAddress.Name = "txtCITAddress"
        Me.txtCITAddress.Size = New System.Drawing.Size(734, 61)
        Me.txtCITAddress.TabIndex = 79
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.Location = New System.Drawing.Point(13, 86)
        Me.Label203.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(71, 20)
        Me.Label203.TabIndex = 78
        Me.Label203.Text = "Address"
        '
        'txtCITCity
        '
        Me.txtCITCity.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCITCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCITCity.Location = New System.Drawing.Point(144, 143)
        Me.txtCITCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCITCity.Name = "txtCITCity"
        Me.txtCITCity.Size = New System.Drawing.Size(246, 26)
        Me.txtCITCity.TabIndex = 81
        '
        'cboCITList
        '
        Me.cboCITList.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboCITList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCITList.DropDownWidth = 1000
        Me.cboCITList.FormattingEnabled = True
        Me.cboCITList.Items.AddRange(New Object() {"Haryana, Punjab,Himachal Pradesh, Jammu & Kashmir,Chandigarh - Amritsar, Patiala,Jalandhar, Rohtak", "Gujarat, Daman & Diu, Dadar & Nagar Haveli - Ahmedabad,Baroda, Rajkot,Surat", "Rajasthan - Jaipur, Jodhpur", "Meghalaya, Assam, Arunachal Pradesh, Manipur, Mizoram,Nagaland, Sikkim,Tripura - Shillong", "Bihar, Jharkhand - Patna, Ranchi", " Andhra Pradesh - Hyderabad, Visakhapatnam", "Tamil Nadu, Pondicherry - Chennai, Madurai,Coimbatore", "Kerala, Lakshadeep - Kochi, Trivandrum", "Madhya Pradesh, Chhatisgarh - Bhopal, Jabalpur", "Karnataka, Goa - Bangalore", "West Bengal - Kolkata", "Orissa - Bhubaneshwar", "Delhi - Delhi", "Maharashtra-I* - Pune, Kolhapur, Nashik", "Maharashtra-II* - Nagpur", "Maharashtra-III* - Mumbai", "UP-I, Uttaranchal * - Kanpur, Agra,Meerut", "UP-II* - Lucknow,Allahabad", "Meghalaya, Assam, Arunachal Pradesh, Manipur, Mizoram,Nagaland, Sikkim,Tripura - Guwahati", ""})
        Me.cboCITList.Location = New System.Drawing.Point(144, 47)
        Me.cboCITList.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCITList.MaxDropDownItems = 20
        Me.cboCITList.Name = "cboCITList"
        Me.cboCITList.Size = New System.Drawing.Size(736, 28)
        Me.cboCITList.TabIndex = 77
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label201.Location = New System.Drawing.Point(188, 20)
        Me.Label201.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(457, 18)
        Me.Label201.TabIndex = 0
        Me.Label201.Text = "CIT (Commissioner of Income Tax) TDS for TDS Certificate"
        '
        'picBG5
        '
        Me.picBG5.BackgroundImage = CType(resources.GetObject("picBG5.BackgroundImage"), System.Drawing.Image)
        Me.picBG5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picBG5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBG5.Location = New System.Drawing.Point(377, 14)
        Me.picBG5.Margin = New System.Windows.Forms.Padding(4)
        Me.picBG5.Name = "picBG5"
        Me.picBG5.Size = New System.Drawing.Size(58, 45)
        Me.picBG5.TabIndex = 4
        Me.picBG5.TabStop = False
        Me.picBG5.Tag = "4"
        '
        'picBG4
        '
        Me.picBG4.BackgroundImage = CType(resources.GetObject("picBG4.BackgroundImage"), System.Drawing.Image)
        Me.picBG4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picBG4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBG4.Location = New System.Drawing.Point(311, 14)
        Me.picBG4.Margin = New System.Windows.Forms.Padding(4)
        Me.picBG4.Name = "picBG4"
        Me.picBG4.Size = New System.Drawing.Size(58, 45)
        Me.picBG4.TabIndex = 3
        Me.picBG4.TabStop = False
        Me.picBG4.Tag = "3"
        '
        'picBG3
        '
        Me.picBG3.BackgroundImage = CType(resources.GetObject("picBG3.BackgroundImage"), System.Drawing.Image)
        Me.picBG3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picBG3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBG3.Location = New System.Drawing.Point(244, 14)
        Me.picBG3.Margin = New System.Windows.Forms.Padding(4)
        Me.picBG3.Name = "picBG3"
        Me.picBG3.Size = New System.Drawing.Size(58, 45)
        Me.picBG3.TabIndex = 2
        Me.picBG3.TabStop = False
        Me.picBG3.Tag = "2"
        '
        'sprBank
        '
        Me.sprBank.About = "3.0.2004.2005"
        Me.sprBank.AccessibleDescription = "sprBank, Sheet1, Row 0, Column 0, "
        Me.sprBank.BackColor = System.Drawing.Color.Transparent
        Me.sprBank.EditModeReplace = True
        Me.sprBank.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprBank.Location = New System.Drawing.Point(8, 22)
        Me.sprBank.Margin = New System.Windows.Forms.Padding(4)
        Me.sprBank.Name = "sprBank"
        Me.sprBank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprBank.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBank_Sheet1})
        Me.sprBank.Size = New System.Drawing.Size(875, 152)
        Me.sprBank.TabIndex = 0
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprBank.TextTipAppearance = TipAppearance1
        Me.sprBank.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprBank.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprBank_Sheet1
        '
        Me.sprBank_Sheet1.Reset()
        Me.sprBank_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprBank_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBank_Sheet1.ColumnCount = 10
        Me.sprBank_Sheet1.RowCount = 5
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "City"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Bank Name"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Address"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "BSR Code"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "MICR"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "IFSC"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "A/c No"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Type"
        Me.sprBank_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "ECS"
        Me.sprBank_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprBank_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprBank_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprBank_Sheet1.Columns.Get(0).Visible = False
        Me.sprBank_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprBank_Sheet1.Columns.Get(1).Label = "City"
        TextCellType2.MaxLength = 75
        Me.sprBank_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprBank_Sheet1.Columns.Get(2).Label = "Bank Name"
        Me.sprBank_Sheet1.Columns.Get(2).Width = 121.0!
        Me.sprBank_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprBank_Sheet1.Columns.Get(3).Label = "Address"
        Me.sprBank_Sheet1.Columns.Get(3).Width = 87.0!
        TextCellType4.MaxLength = 7
        Me.sprBank_Sheet1.Columns.Get(4).CellType = TextCellType4
        Me.sprBank_Sheet1.Columns.Get(4).Label = "BSR Code"
        TextCellType5.MaxLength = 9
        Me.sprBank_Sheet1.Columns.Get(5).CellType = TextCellType5
        Me.sprBank_Sheet1.Columns.Get(5).Label = "MICR"
        Me.sprBank_Sheet1.Columns.Get(5).Width = 75.0!
        TextCellType6.MaxLength = 11
        Me.sprBank_Sheet1.Columns.Get(6).CellType = TextCellType6
        Me.sprBank_Sheet1.Columns.Get(6).Label = "IFSC"
        Me.sprBank_Sheet1.Columns.Get(6).Width = 66.0!
        TextCellType7.MaxLength = 20
        Me.sprBank_Sheet1.Columns.Get(7).CellType = TextCellType7
        Me.sprBank_Sheet1.Columns.Get(7).Label = "A/c No"
        Me.sprBank_Sheet1.Columns.Get(7).Width = 95.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType1.Items = New String() {"Current", "Savings"}
        Me.sprBank_Sheet1.Columns.Get(8).CellType = ComboBoxCellType1
        Me.sprBank_Sheet1.Columns.Get(8).Label = "Type"
        Me.sprBank_Sheet1.Columns.Get(8).Width = 53.0!
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType2.Editable = True
        ComboBoxCellType2.Items = New String() {"Yes", "No"}
        Me.sprBank_Sheet1.Columns.Get(9).CellType = ComboBoxCellType2
        Me.sprBank_Sheet1.Columns.Get(9).Label = "ECS"
        Me.sprBank_Sheet1.Columns.Get(9).Width = 35.0!
        Me.sprBank_Sheet1.DataAutoCellTypes = False
        Me.sprBank_Sheet1.DataAutoHeadings = False
        Me.sprBank_Sheet1.DataAutoSizeColumns = False
        Me.sprBank_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprBank_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        CType(Me.sprBank_Sheet1.RowHeader.Columns.Default, FarPoint.Win.Spread.Column).Resizable = True
        Me.sprBank_Sheet1.RowHeader.Columns.Get(0).Width = 24.0!
        Me.sprBank_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprBank_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprBank_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprBank_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprBank_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'grpThemes
        '
        Me.grpThemes.BackColor = System.Drawing.Color.White
        Me.grpThemes.Controls.Add(Me.Label4)
        Me.grpThemes.Controls.Add(Me.picBG6)
        Me.grpThemes.Controls.Add(Me.btnClose)
        Me.grpThemes.Controls.Add(Me.Label182)
        Me.grpThemes.Controls.Add(Me.picBG5)
        Me.grpThemes.Controls.Add(Me.picBG4)
        Me.grpThemes.Controls.Add(Me.picBG3)
        Me.grpThemes.Controls.Add(Me.picBG2)
        Me.grpThemes.Controls.Add(Me.picBG1)
        Me.grpThemes.Location = New System.Drawing.Point(323, 25)
        Me.grpThemes.Margin = New System.Windows.Forms.Padding(4)
        Me.grpThemes.Name = "grpThemes"
        Me.grpThemes.Padding = New System.Windows.Forms.Padding(4)
        Me.grpThemes.Size = New System.Drawing.Size(551, 162)
        Me.grpThemes.TabIndex = 59
        Me.grpThemes.TabStop = False
        Me.grpThemes.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(436, 60)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 17)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "No Theme"
        '
        'picBG6
        '
        Me.picBG6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picBG6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBG6.Location = New System.Drawing.Point(444, 14)
        Me.picBG6.Margin = New System.Windows.Forms.Padding(4)
        Me.picBG6.Name = "picBG6"
        Me.picBG6.Size = New System.Drawing.Size(58, 45)
        Me.picBG6.TabIndex = 24
        Me.picBG6.TabStop = False
        Me.picBG6.Tag = "5"
        '
        'picBG2
        '
        Me.picBG2.BackgroundImage = CType(resources.GetObject("picBG2.BackgroundImage"), System.Drawing.Image)
        Me.picBG2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picBG2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBG2.Location = New System.Drawing.Point(171, 14)
        Me.picBG2.Margin = New System.Windows.Forms.Padding(4)
        Me.picBG2.Name = "picBG2"
        Me.picBG2.Size = New System.Drawing.Size(58, 45)
        Me.picBG2.TabIndex = 1
        Me.picBG2.TabStop = False
        Me.picBG2.Tag = "1"
        '
        'picBG1
        '
        Me.picBG1.BackgroundImage = CType(resources.GetObject("picBG1.BackgroundImage"), System.Drawing.Image)
        Me.picBG1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picBG1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBG1.Location = New System.Drawing.Point(97, 14)
        Me.picBG1.Margin = New System.Windows.Forms.Padding(4)
        Me.picBG1.Name = "picBG1"
        Me.picBG1.Size = New System.Drawing.Size(58, 45)
        Me.picBG1.TabIndex = 0
        Me.picBG1.TabStop = False
        Me.picBG1.Tag = "0"
        '
        'cboStateName
        '
        Me.cboStateName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboStateName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStateName.FormattingEnabled = True
        Me.cboStateName.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND"})
        Me.cboStateName.Location = New System.Drawing.Point(140, 134)
        Me.cboStateName.Margin = New System.Windows.Forms.Padding(4)
        Me.cboStateName.Name = "cboStateName"
        Me.cboStateName.Size = New System.Drawing.Size(248, 28)
        Me.cboStateName.TabIndex = 92
        Me.ToolTip1.SetToolTip(Me.cboStateName, "State Name for the State GovernmentOrganization")
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.Location = New System.Drawing.Point(15, 137)
        Me.Label192.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(97, 20)
        Me.Label192.TabIndex = 91
        Me.Label192.Text = "State Name"
        '
        'txtOtherName
        '
        Me.txtOtherName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOtherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherName.Location = New System.Drawing.Point(632, 106)
        Me.txtOtherName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOtherName.Name = "txtOtherName"
        Me.txtOtherName.Size = New System.Drawing.Size(246, 26)
        Me.txtOtherName.TabIndex = 90
        Me.ToolTip1.SetToolTip(Me.txtOtherName, "If Other is provided in Ministry Name field then value in Ministry Name ""Other""" &
        " field should be provided")
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Location = New System.Drawing.Point(475, 106)
        Me.Label191.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(100, 20)
        Me.Label191.TabIndex = 89
        Me.Label191.Text = "Other Name"
        '
        'cboMinistryName
        '
        Me.cboMinistryName.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboMinistryName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistryName.FormattingEnabled = True
        Me.cboMinistryName.Items.AddRange(New Object() {"Agriculture", "Atomic Energy", "Fertilizers", "Chemicals & Petrochemicals", "Civil Aviation & Tourism", "Coal", "Consumer Affairs, Food & Public Distribution", "Commerce & Textiles", "Environment & Forest and Ministry of Earth Science", "External affairs and Overseas Indian affairs", "Finance", "Central Board of Direct Taxes", "Central Board of Excise and Customs", "Controller of Aid Accounts and Audit", "Central Pension Accounting Office", "Food Processing Industries", "Health and Family Welfare", "Home Affairs and development of North Eastern Region", "Human Resource Development", "Industry", "Information and Broadcasting", "Telecommunication and Information Technology", "Labour", "Law and Justice and Company Affairs", "Personnel, Public Grievances and Pensions ", "Petroleum and Natural Gas", "Planning, Statistics and Programme Implementation", "Power", "New and Renewable Energy", "Rural Development and Panchayati Raj", "Science and Technology", "Space", "Steel", "Mines", "Social Justice and Empowerment", "Tribal Affairs", "D/o of Commerce (Supply Division)", "Shipping and Road Transport and Highways", "Urban Development, Urban Employment and Povery Alleviation", "Water Resources", "President's Secretariat", "Lok Sabha Secretariat", "Rajya Sabha Secretariat", "Election Commision", "Ministry of Defence (Controller General of Defence Accounts)", "Ministry of Railways", "Department of Posts", "Department of Telecommunications", " Andaman and Nicobar Islands Administration", "Chandigarh Administration", "Dadra and Nagar Haveli", "Goa, Daman and Diu", "Lakshadweep", "Pondicherry Administration", "Pay and Accounts Officers (Audit)", "Ministry of Non-conventional energy sources ", "Government Of NCT of Delhi ", "Others"})
        Me.cboMinistryName.Location = New System.Drawing.Point(140, 102)
        Me.cboMinistryName.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMinistryName.Name = "cboMinistryName"
        Me.cboMinistryName.Size = New System.Drawing.Size(248, 28)
        Me.cboMinistryName.TabIndex = 88
        Me.ToolTip1.SetToolTip(Me.cboMinistryName, resources.GetString("cboMinistryName.ToolTip"))
        '
        'cboMinistryType
        '
        Me.cboMinistryType.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboMinistryType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistryType.FormattingEnabled = True
        Me.cboMinistryType.Items.AddRange(New Object() {"Civil", "Railway", "Defence", "Telecommunication", "Post", ""})
        Me.cboMinistryType.Location = New System.Drawing.Point(632, 74)
        Me.cboMinistryType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMinistryType.Name = "cboMinistryType"
        Me.cboMinistryType.Size = New System.Drawing.Size(248, 28)
        Me.cboMinistryType.TabIndex = 87
        Me.ToolTip1.SetToolTip(Me.cboMinistryType, resources.GetString("cboMinistryType.ToolTip"))
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Location = New System.Drawing.Point(13, 106)
        Me.Label189.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(117, 20)
        Me.Label189.TabIndex = 85
        Me.Label189.Text = "Ministry Name"
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Location = New System.Drawing.Point(475, 78)
        Me.Label188.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(109, 20)
        Me.Label188.TabIndex = 83
        Me.Label188.Text = "Ministry Type"
        '
        'txtAIN
        '
        Me.txtAIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAIN.Location = New System.Drawing.Point(140, 73)
        Me.txtAIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAIN.Name = "txtAIN"
        Me.txtAIN.Size = New System.Drawing.Size(246, 26)
        Me.txtAIN.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me.txtAIN, "Indicates the AIN allotted to the Accounts Office. Value should be 7 digit")
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAdd.FlatAppearance.BorderColor = System.Drawing.Color.Purple
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd.Location = New System.Drawing.Point(594, 41)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(191, 32)
        Me.btnAdd.TabIndex = 45
        Me.btnAdd.Text = "Add Assessee"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'lblCtlF3
        '
        Me.lblCtlF3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCtlF3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCtlF3.Location = New System.Drawing.Point(443, 20)
        Me.lblCtlF3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCtlF3.Name = "lblCtlF3"
        Me.lblCtlF3.Size = New System.Drawing.Size(39, 24)
        Me.lblCtlF3.TabIndex = 2
        Me.lblCtlF3.Text = "F3"
        Me.lblCtlF3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(1143, 58)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(128, 17)
        Me.Label53.TabIndex = 23
        Me.Label53.Text = "Challan Register"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(928, 58)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(121, 17)
        Me.Label54.TabIndex = 22
        Me.Label54.Text = "Know Your TAN"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(703, 58)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(107, 17)
        Me.Label55.TabIndex = 21
        Me.Label55.Text = "Windows Calc"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(491, 58)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(150, 17)
        Me.Label56.TabIndex = 20
        Me.Label56.Text = "Download Template"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(273, 58)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(146, 17)
        Me.Label57.TabIndex = 19
        Me.Label57.Text = "TDS PAN Summary"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(56, 58)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(156, 17)
        Me.Label58.TabIndex = 18
        Me.Label58.Text = "Return Filing Details"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(1143, 25)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(131, 17)
        Me.Label59.TabIndex = 17
        Me.Label59.Text = "Assessee Report"
        '
        'grpAlt
        '
        Me.grpAlt.BackColor = System.Drawing.Color.Transparent
        Me.grpAlt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpAlt.Controls.Add(Me.Label53)
        Me.grpAlt.Controls.Add(Me.Label54)
        Me.grpAlt.Controls.Add(Me.Label55)
        Me.grpAlt.Controls.Add(Me.Label56)
        Me.grpAlt.Controls.Add(Me.Label57)
        Me.grpAlt.Controls.Add(Me.Label58)
        Me.grpAlt.Controls.Add(Me.Label59)
        Me.grpAlt.Controls.Add(Me.Label60)
        Me.grpAlt.Controls.Add(Me.Label61)
        Me.grpAlt.Controls.Add(Me.Label62)
        Me.grpAlt.Controls.Add(Me.Label63)
        Me.grpAlt.Controls.Add(Me.Label64)
        Me.grpAlt.Controls.Add(Me.lblAltF12)
        Me.grpAlt.Controls.Add(Me.lblAltF11)
        Me.grpAlt.Controls.Add(Me.lblAltF10)
        Me.grpAlt.Controls.Add(Me.lblAltF9)
        Me.grpAlt.Controls.Add(Me.lblAltF8)
        Me.grpAlt.Controls.Add(Me.lblAltF7)
        Me.grpAlt.Controls.Add(Me.lblAltF6)
        Me.grpAlt.Controls.Add(Me.lblAltF5)
        Me.grpAlt.Controls.Add(Me.lblAltF4)
        Me.grpAlt.Controls.Add(Me.lblAltF3)
        Me.grpAlt.Controls.Add(Me.lblAltF2)
        Me.grpAlt.Controls.Add(Me.lblAltF1)
        Me.grpAlt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpAlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAlt.Location = New System.Drawing.Point(5, 785)
        Me.grpAlt.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAlt.Name = "grpAlt"
        Me.grpAlt.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAlt.Size = New System.Drawing.Size(1348, 86)
        Me.grpAlt.TabIndex = 41
        Me.grpAlt.TabStop = False
        Me.grpAlt.Text = "Alt +"
        Me.grpAlt.Visible = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(928, 25)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(121, 17)
        Me.Label60.TabIndex = 16
        Me.Label60.Text = "Know Your PAN"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(703, 25)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(34, 17)
        Me.Label61.TabIndex = 15
        Me.Label61.Text = "Exit"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(491, 25)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(121, 17)
        Me.Label62.TabIndex = 14
        Me.Label62.Text = "TDS e-Payment"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(273, 25)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(75, 17)
        Me.Label63.TabIndex = 13
        Me.Label63.Text = "TDS Calc"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(56, 25)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(83, 17)
        Me.Label64.TabIndex = 12
        Me.Label64.Text = "TDS Chart"
        '
        'lblAltF12
        '
        Me.lblAltF12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAltF12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAltF12.Location = New System.Drawing.Point(1095, 53)
        Me.lblAltF12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAltF12.Name = "lblAltF12"
        Me.lblAltF12.Size = New System.Drawing.Size(39, 24)
        Me.lblAltF12.TabIndex = 11
        Me.lblAltF12.Text = "F12"
        Me.lblAltF12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAltF11
        '
        Me.lblAltF11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAltF11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAltF11.Location = New System.Drawing.Point(880, 53)
        Me.lblAltF11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAltF11.Name = "lblAltF11"
        Me.lblAltF11.Size = New System.Drawing.Size(39, 24)
        Me.lblAltF11.TabIndex = 10
        Me.lblAltF11.Text = "F11"
        Me.lblAltF11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAltF10
        '
        Me.lblAltF10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAltF10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAltF10.Location = New System.Drawing.Point(655, 53)
        Me.lblAltF10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAltF10.Name = "lblAltF10"
        Me.lblAltF10.Size = New System.Drawing.Size(39, 24)
        Me.lblAltF10.TabIndex = 9
        Me.lblAltF10.Text = "F10"
        Me.lblAltF10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
    End Sub

End Class
