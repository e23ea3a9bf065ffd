Partial Class frmForm130_16
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.txt80TTAGross)
        Me.TabPage5.Controls.Add(Me.Label124)
        Me.TabPage5.Controls.Add(Me.txt80GDeductible)
        Me.TabPage5.Controls.Add(Me.txt80GQualifying)
        Me.TabPage5.Controls.Add(Me.txt80GGross)
        Me.TabPage5.Controls.Add(Me.Label123)
        Me.TabPage5.Controls.Add(Me.Label122)
        Me.TabPage5.Controls.Add(Me.Label121)
        Me.TabPage5.Controls.Add(Me.Label120)
        Me.TabPage5.Controls.Add(Me.txt80EDeductible)
        Me.TabPage5.Controls.Add(Me.txt80EGross)
        Me.TabPage5.Controls.Add(Me.Label119)
        Me.TabPage5.Controls.Add(Me.txt80DDeductible)
        Me.TabPage5.Controls.Add(Me.txt80DGross)
        Me.TabPage5.Controls.Add(Me.Label118)
        Me.TabPage5.Controls.Add(Me.txt80CCD2Deductible)
        Me.TabPage5.Controls.Add(Me.txt80CCD2Gross)
        Me.TabPage5.Controls.Add(Me.Label117)
        Me.TabPage5.Controls.Add(Me.txt80CCD1BDeductible)
        Me.TabPage5.Controls.Add(Me.txt80CCD1BGross)
        Me.TabPage5.Controls.Add(Me.Label116)
        Me.TabPage5.Controls.Add(Me.txt80CCEDeductible)
        Me.TabPage5.Controls.Add(Me.txt80CCD1Deductible)
        Me.TabPage5.Controls.Add(Me.txt80CCCDeductible)
        Me.TabPage5.Controls.Add(Me.txt80CDeductible)
        Me.TabPage5.Controls.Add(Me.Label115)
        Me.TabPage5.Controls.Add(Me.Label104)
        Me.TabPage5.Controls.Add(Me.txt80CCEGross)
        Me.TabPage5.Controls.Add(Me.Label103)
        Me.TabPage5.Controls.Add(Me.txt80CCD1Gross)
        Me.TabPage5.Controls.Add(Me.Label102)
        Me.TabPage5.Controls.Add(Me.txt80CCCGross)
        Me.TabPage5.Controls.Add(Me.Label101)
        Me.TabPage5.Controls.Add(Me.txt80CGross)
        Me.TabPage5.Controls.Add(Me.Label86)
        Me.TabPage5.Controls.Add(Me.Label85)
        Me.TabPage5.Controls.Add(Me.txtTotalOtherSourceIncome)
        Me.TabPage5.Controls.Add(Me.Label114)
        Me.TabPage5.Controls.Add(Me.Label113)
        Me.TabPage5.Controls.Add(Me.Label84)
        Me.TabPage5.Controls.Add(Me.Label80)
        Me.TabPage5.Controls.Add(Me.txtTotalOtherIncome)
        Me.TabPage5.Controls.Add(Me.Label70)
        Me.TabPage5.Controls.Add(Me.txtGrossTotalIncome)
        Me.TabPage5.Controls.Add(Me.txtTotalHPIncome)
        Me.TabPage5.Controls.Add(Me.Label77)
        Me.TabPage5.Controls.Add(Me.Label74)
        Me.TabPage5.Controls.Add(Me.txtOtherChapVIADeductible)
        Me.TabPage5.Controls.Add(Me.Label105)
        Me.TabPage5.Controls.Add(Me.txtTaxPayableOrRefund)
        Me.TabPage5.Controls.Add(Me.txtTotalTaxDeducted)
        Me.TabPage5.Controls.Add(Me.txtTDSPrevEmployer)
        Me.TabPage5.Controls.Add(Me.txtTaxDeductedCurrEmployer)
        Me.TabPage5.Controls.Add(Me.txtTaxAfterRelief)
        Me.TabPage5.Controls.Add(Me.txtRelief)
        Me.TabPage5.Controls.Add(Me.txtTaxPayble)
        Me.TabPage5.Controls.Add(Me.txtHealthEduCess)
        Me.TabPage5.Controls.Add(Me.txtSurcharge)
        Me.TabPage5.Controls.Add(Me.txtRebate87A)
        Me.TabPage5.Controls.Add(Me.txtTaxOnTotalIncome)
        Me.TabPage5.Controls.Add(Me.txtTotalTaxableIncome)
        Me.TabPage5.Controls.Add(Me.txtAgrDed)
        Me.TabPage5.Controls.Add(Me.Label97)
        Me.TabPage5.Controls.Add(Me.Label98)
        Me.TabPage5.Controls.Add(Me.Label99)
        Me.TabPage5.Controls.Add(Me.Label100)
        Me.TabPage5.Controls.Add(Me.Label92)
        Me.TabPage5.Controls.Add(Me.Label93)
        Me.TabPage5.Controls.Add(Me.Label94)
        Me.TabPage5.Controls.Add(Me.lblCess)
        Me.TabPage5.Controls.Add(Me.Label96)
        Me.TabPage5.Controls.Add(Me.Label88)
        Me.TabPage5.Controls.Add(Me.Label89)
        Me.TabPage5.Controls.Add(Me.Label90)
        Me.TabPage5.Controls.Add(Me.Label91)
        Me.TabPage5.Controls.Add(Me.sprDeduction)
        Me.TabPage5.Controls.Add(Me.Label79)
        Me.TabPage5.Controls.Add(Me.Label81)
        Me.TabPage5.Controls.Add(Me.Label82)
        Me.TabPage5.Controls.Add(Me.Label83)
        Me.TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage5.Location = New System.Drawing.Point(4, 29)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1289, 783)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "PART C (I)"
        '
        'txtOtherChapVIAQualifying
        '
        Me.txtOtherChapVIAQualifying.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOtherChapVIAQualifying.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherChapVIAQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherChapVIAQualifying.Location = New System.Drawing.Point(944, 560)
        Me.txtOtherChapVIAQualifying.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOtherChapVIAQualifying.Name = "txtOtherChapVIAQualifying"
        Me.txtOtherChapVIAQualifying.ReadOnly = True
        Me.txtOtherChapVIAQualifying.Size = New System.Drawing.Size(126, 23)
        Me.txtOtherChapVIAQualifying.TabIndex = 555
        Me.txtOtherChapVIAQualifying.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOtherChapVIAGross
        '
        Me.txtOtherChapVIAGross.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOtherChapVIAGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherChapVIAGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherChapVIAGross.Location = New System.Drawing.Point(800, 560)
        Me.txtOtherChapVIAGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOtherChapVIAGross.Name = "txtOtherChapVIAGross"
        Me.txtOtherChapVIAGross.ReadOnly = True
        Me.txtOtherChapVIAGross.Size = New System.Drawing.Size(126, 23)
        Me.txtOtherChapVIAGross.TabIndex = 554
        Me.txtOtherChapVIAGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label128
        '
        Me.Label128.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(23, 945)
        Me.Label128.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(1235, 1)
        Me.Label128.TabIndex = 553
        Me.Label128.Text = "Label128"
        '
        'Label127
        '
        Me.Label127.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label127.Location = New System.Drawing.Point(1259, 2)
        Me.Label127.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(1, 941)
        Me.Label127.TabIndex = 551
        Me.Label127.Text = "Label127"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(84, 564)
        Me.Label126.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(498, 18)
        Me.Label126.TabIndex = 550
        Me.Label126.Text = "(l)     Total of amount deductible under any other provision(s) of Chapter VIII"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.Location = New System.Drawing.Point(84, 428)
        Me.Label125.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(450, 18)
        Me.Label125.TabIndex = 549
        Me.Label125.Text = "(k)     Amount deductible under any other provision(s) of Chapter VIII"
        '
        'txt80TTADeductible
        '
        Me.txt80TTADeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80TTADeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80TTADeductible.Location = New System.Drawing.Point(1100, 399)
        Me.txt80TTADeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80TTADeductible.Name = "txt80TTADeductible"
        Me.txt80TTADeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80TTADeductible.TabIndex = 548
        Me.txt80TTADeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80TTAQualifying
        '
        Me.txt80TTAQualifying.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80TTAQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80TTAQualifying.Location = New System.Drawing.Point(944, 399)
        Me.txt80TTAQualifying.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80TTAQualifying.Name = "txt80TTAQualifying"
        Me.txt80TTAQualifying.Size = New System.Drawing.Size(126, 23)
        Me.txt80TTAQualifying.TabIndex = 547
        Me.txt80TTAQualifying.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80TTAGross
        '
        Me.txt80TTAGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80TTAGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80TTAGross.Location = New System.Drawing.Point(800, 399)
        Me.txt80TTAGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80TTAGross.Name = "txt80TTAGross"
        Me.txt80TTAGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80TTAGross.TabIndex = 546
        Me.txt80TTAGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.Location = New System.Drawing.Point(84, 402)
        Me.Label124.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(504, 18)
        Me.Label124.TabIndex = 545
        Me.Label124.Text = "(j)     Deduction in respect of interest on deposits in savings account u/s 153"
        '
        'txt80GDeductible
        '
        Me.txt80GDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80GDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80GDeductible.Location = New System.Drawing.Point(1100, 373)
        Me.txt80GDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80GDeductible.Name = "txt80GDeductible"
        Me.txt80GDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80GDeductible.TabIndex = 544
        Me.txt80GDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80GQualifying
        '
        Me.txt80GQualifying.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80GQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80GQualifying.Location = New System.Drawing.Point(944, 373)
        Me.txt80GQualifying.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80GQualifying.Name = "txt80GQualifying"
        Me.txt80GQualifying.Size = New System.Drawing.Size(126, 23)
        Me.txt80GQualifying.TabIndex = 543
        Me.txt80GQualifying.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80GGross
        '
        Me.txt80GGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80GGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80GGross.Location = New System.Drawing.Point(800, 373)
        Me.txt80GGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80GGross.Name = "txt80GGross"
        Me.txt80GGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80GGross.TabIndex = 542
        Me.txt80GGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(84, 377)
        Me.Label123.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(633, 18)
        Me.Label123.TabIndex = 541
        Me.Label123.Text = "(i)     Total Deduction in respect of donations to certain funds, charitable instit" & _
        "utions, etc. u/s 133"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.Location = New System.Drawing.Point(1089, 353)
        Me.Label122.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(132, 18)
        Me.Label122.TabIndex = 540
        Me.Label122.Text = "Deductible Amount"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.Location = New System.Drawing.Point(936, 353)
        Me.Label121.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(127, 18)
        Me.Label121.TabIndex = 539
        Me.Label121.Text = "Qualifying Amount"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(803, 353)
        Me.Label120.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(105, 18)
        Me.Label120.TabIndex = 538
        Me.Label120.Text = "Gross Amount"
        '
        'txt80EDeductible
        '
        Me.txt80EDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80EDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80EDeductible.Location = New System.Drawing.Point(1100, 325)
        Me.txt80EDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80EDeductible.Name = "txt80EDeductible"
        Me.txt80EDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80EDeductible.TabIndex = 537
        Me.txt80EDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80EGross
        '
        Me.txt80EGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80EGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80EGross.Location = New System.Drawing.Point(943, 325)
        Me.txt80EGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80EGross.Name = "txt80EGross"
        Me.txt80EGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80EGross.TabIndex = 536
        Me.txt80EGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(84, 330)
        Me.Label119.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(527, 18)
        Me.Label119.TabIndex = 535
        Me.Label119.Text = "(h)    Deduction in respect of interest on loan taken for higher education u/s 80" & _
        "E"
        '
        'txt80DDeductible
        '
        Me.txt80DDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80DDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80DDeductible.Location = New System.Drawing.Point(1100, 299)
        Me.txt80DDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80DDeductible.Name = "txt80DDeductible"
        Me.txt80DDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80DDeductible.TabIndex = 534
        Me.txt80DDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80DGross
        '
        Me.txt80DGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80DGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80DGross.Location = New System.Drawing.Point(943, 299)
        Me.txt80DGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80DGross.Name = "txt80DGross"
        Me.txt80DGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80DGross.TabIndex = 533
        Me.txt80DGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.Location = New System.Drawing.Point(84, 303)
        Me.Label118.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(406, 18)
        Me.Label118.TabIndex = 532
        Me.Label118.Text = "(g)    Deduction in respect of health insurance premia u/s 126"
        '
        'txt80CCD2Deductible
        '
        Me.txt80CCD2Deductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCD2Deductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCD2Deductible.Location = New System.Drawing.Point(1100, 273)
        Me.txt80CCD2Deductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCD2Deductible.Name = "txt80CCD2Deductible"
        Me.txt80CCD2Deductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCD2Deductible.TabIndex = 531
        Me.txt80CCD2Deductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80CCD2Gross
        '
        Me.txt80CCD2Gross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCD2Gross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCD2Gross.Location = New System.Drawing.Point(943, 273)
        Me.txt80CCD2Gross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCD2Gross.Name = "txt80CCD2Gross"
        Me.txt80CCD2Gross.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCD2Gross.TabIndex = 530
        Me.txt80CCD2Gross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.Location = New System.Drawing.Point(84, 277)
        Me.Label117.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(569, 18)
        Me.Label117.TabIndex = 529
        Me.Label117.Text = "(f)     Deduction in respect of contribution by Employer to pension scheme u/s 12" & _
        "4(1)a"
        '
        'txt80CCD1BDeductible
        '
        Me.txt80CCD1BDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCD1BDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCD1BDeductible.Location = New System.Drawing.Point(1100, 247)
        Me.txt80CCD1BDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCD1BDeductible.Name = "txt80CCD1BDeductible"
        Me.txt80CCD1BDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCD1BDeductible.TabIndex = 528
        Me.txt80CCD1BDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80CCD1BGross
        '
        Me.txt80CCD1BGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCD1BGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCD1BGross.Location = New System.Drawing.Point(943, 247)
        Me.txt80CCD1BGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCD1BGross.Name = "txt80CCD1BGross"
        Me.txt80CCD1BGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCD1BGross.TabIndex = 527
        Me.txt80CCD1BGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(84, 251)
        Me.Label116.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(606, 18)
        Me.Label116.TabIndex = 526
        Me.Label116.Text = "(e)    Deductions in respect of amount paid/deposited to notified pension scheme " & _
        "u/s 124(3)"
        '
        'txt80CCEDeductible
        '
        Me.txt80CCEDeductible.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt80CCEDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCEDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCEDeductible.Location = New System.Drawing.Point(1100, 222)
        Me.txt80CCEDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCEDeductible.Name = "txt80CCEDeductible"
        Me.txt80CCEDeductible.ReadOnly = True
        Me.txt80CCEDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCEDeductible.TabIndex = 525
        Me.txt80CCEDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80CCD1Deductible
        '
        Me.txt80CCD1Deductible.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt80CCD1Deductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCD1Deductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCD1Deductible.Location = New System.Drawing.Point(1100, 196)
        Me.txt80CCD1Deductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCD1Deductible.Name = "txt80CCD1Deductible"
        Me.txt80CCD1Deductible.ReadOnly = True
        Me.txt80CCD1Deductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCD1Deductible.TabIndex = 524
        Me.txt80CCD1Deductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80CCCDeductible
        '
        Me.txt80CCCDeductible.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt80CCCDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCCDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCCDeductible.Location = New System.Drawing.Point(1100, 170)
        Me.txt80CCCDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCCDeductible.Name = "txt80CCCDeductible"
        Me.txt80CCCDeductible.ReadOnly = True
        Me.txt80CCCDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCCDeductible.TabIndex = 523
        Me.txt80CCCDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80CDeductible
        '
        Me.txt80CDeductible.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt80CDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CDeductible.Location = New System.Drawing.Point(1100, 144)
        Me.txt80CDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CDeductible.Name = "txt80CDeductible"
        Me.txt80CDeductible.ReadOnly = True
        Me.txt80CDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80CDeductible.TabIndex = 522
        Me.txt80CDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(1091, 124)
        Me.Label115.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(132, 18)
        Me.Label115.TabIndex = 521
        Me.Label115.Text = "Deductible Amount"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(945, 124)
        Me.Label104.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(105, 18)
        Me.Label104.TabIndex = 520
        Me.Label104.Text = "Gross Amount"
        '
        'txt80CCEGross
        '
        Me.txt80CCEGross.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt80CCEGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCEGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCEGross.Location = New System.Drawing.Point(943, 222)
        Me.txt80CCEGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCEGross.Name = "txt80CCEGross"
        Me.txt80CCEGross.ReadOnly = True
        Me.txt80CCEGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCEGross.TabIndex = 519
        Me.txt80CCEGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(84, 225)
        Me.Label103.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(199, 18)
        Me.Label103.TabIndex = 518
        Me.Label103.Text = "(d)    Total deduction u/s 123 "
        '
        'txt80CCD1Gross
        '
        Me.txt80CCD1Gross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCD1Gross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCD1Gross.Location = New System.Drawing.Point(943, 196)
        Me.txt80CCD1Gross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCD1Gross.Name = "txt80CCD1Gross"
        Me.txt80CCD1Gross.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCD1Gross.TabIndex = 517
        Me.txt80CCD1Gross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(84, 199)
        Me.Label102.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(535, 18)
        Me.Label102.TabIndex = 515
        Me.Label102.Text = "(c)    Deduction in respect of contribution by taxpayer to pension scheme u/s 12" & _
        "3"
        '
        'txt80CCCGross
        '
        Me.txt80CCCGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCCGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCCGross.Location = New System.Drawing.Point(943, 170)
        Me.txt80CCCGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCCGross.Name = "txt80CCCGross"
        Me.txt80CCCGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCCGross.TabIndex = 514
        Me.txt80CCCGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(84, 172)
        Me.Label101.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(488, 18)
        Me.Label101.TabIndex = 513
        Me.Label101.Text = "(b)    Deduction in respect of contribution to certain pension funds u/s 123"
        '
        'txt80CGross
        '
        Me.txt80CGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CGross.Location = New System.Drawing.Point(943, 144)
        Me.txt80CGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CGross.Name = "txt80CGross"
        Me.txt80CGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80CGross.TabIndex = 512
        Me.txt80CGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(84, 148)
        Me.Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(619, 18)
        Me.Label86.TabIndex = 511
        Me.Label86.Text = "(a)    Deduction in respect of life insurance premia, contributions to provident f" & _
        "und etc. u/s 123"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(32, 124)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(250, 18)
        Me.Label85.TabIndex = 510
        Me.Label85.Text = "10.       Deductions under Chapter VIII"
        '
        'txtTotalOtherSourceIncome
        '
        Me.txtTotalOtherSourceIncome.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalOtherSourceIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalOtherSourceIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalOtherSourceIncome.Location = New System.Drawing.Point(1100, 73)
        Me.txtTotalOtherSourceIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalOtherSourceIncome.Name = "txtTotalOtherSourceIncome"
        Me.txtTotalOtherSourceIncome.ReadOnly = True
        Me.txtTotalOtherSourceIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalOtherSourceIncome.TabIndex = 509
        Me.txtTotalOtherSourceIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(32, 102)
        Me.Label114.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(222, 18)
        Me.Label114.TabIndex = 508
        Me.Label114.Text = "9.         Gross total income (6+8)"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(32, 76)
        Me.Label113.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(490, 18)
        Me.Label113.TabIndex = 507
        Me.Label113.Text = "8.         Total amount of other income reported by the employee [7(a)-7(b)]"
        '
        'Label84
        '
        Me.Label84.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label84.Location = New System.Drawing.Point(793, 2)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(1, 584)
        Me.Label84.TabIndex = 506
        Me.Label84.Text = "Label84"
        '
        'Label80
        '
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label80.Location = New System.Drawing.Point(932, 2)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(1, 584)
        Me.Label80.TabIndex = 505
        Me.Label80.Text = "Label80"
        '
        'txtTotalOtherIncome
        '
        Me.txtTotalOtherIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalOtherIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalOtherIncome.Location = New System.Drawing.Point(943, 49)
        Me.txtTotalOtherIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalOtherIncome.Name = "txtTotalOtherIncome"
        Me.txtTotalOtherIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalOtherIncome.TabIndex = 504
        Me.txtTotalOtherIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(84, 29)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(653, 18)
        Me.Label70.TabIndex = 503
        Me.Label70.Text = "(a)  Amount chargeable under any head of income other than ""Salaries"" as per sec" & _
        "tion 392(4)(a)(iv)"
        '
        'txtGrossTotalIncome
        '
        Me.txtGrossTotalIncome.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtGrossTotalIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGrossTotalIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrossTotalIncome.Location = New System.Drawing.Point(1100, 98)
        Me.txtGrossTotalIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtGrossTotalIncome.Name = "txtGrossTotalIncome"
        Me.txtGrossTotalIncome.ReadOnly = True
        Me.txtGrossTotalIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtGrossTotalIncome.TabIndex = 500
        Me.txtGrossTotalIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalHPIncome
        '
        Me.txtTotalHPIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalHPIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalHPIncome.Location = New System.Drawing.Point(943, 23)
        Me.txtTotalHPIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalHPIncome.Name = "txtTotalHPIncome"
        Me.txtTotalHPIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalHPIncome.TabIndex = 499
        Me.txtTotalHPIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(84, 53)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(550, 18)
        Me.Label77.TabIndex = 502
        Me.Label77.Text = "(b)  Any loss from house property reported by employee under section 392(4)(a)(i" & _
        "ii)"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(32, 6)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(558, 18)
        Me.Label74.TabIndex = 501
        Me.Label74.Text = "7.         Add: Any other income reported by the employee under as per section 3" & _
        "92(4)"
        '
        'txtOtherChapVIADeductible
        '
        Me.txtOtherChapVIADeductible.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOtherChapVIADeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherChapVIADeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherChapVIADeductible.Location = New System.Drawing.Point(1100, 560)
        Me.txtOtherChapVIADeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOtherChapVIADeductible.Name = "txtOtherChapVIADeductible"
        Me.txtOtherChapVIADeductible.ReadOnly = True
        Me.txtOtherChapVIADeductible.Size = New System.Drawing.Size(126, 23)
        Me.txtOtherChapVIADeductible.TabIndex = 2
        Me.txtOtherChapVIADeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label105
        '
        Me.Label105.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label105.Location = New System.Drawing.Point(1080, 4)
        Me.Label105.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(1, 941)
        Me.Label105.TabIndex = 498
        Me.Label105.Text = "Label105"
        '
        'txtTaxPayableOrRefund
        '
        Me.txtTaxPayableOrRefund.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxPayableOrRefund.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxPayableOrRefund.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxPayableOrRefund.Location = New System.Drawing.Point(1100, 922)
        Me.txtTaxPayableOrRefund.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxPayableOrRefund.Name = "txtTaxPayableOrRefund"
        Me.txtTaxPayableOrRefund.ReadOnly = True
        Me.txtTaxPayableOrRefund.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxPayableOrRefund.TabIndex = 16
        Me.txtTaxPayableOrRefund.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted
        '
        Me.txtTotalTaxDeducted.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalTaxDeducted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeducted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeducted.Location = New System.Drawing.Point(1100, 875)
        Me.txtTotalTaxDeducted.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeducted.Name = "txtTotalTaxDeducted"
        Me.txtTotalTaxDeducted.ReadOnly = True
        Me.txtTotalTaxDeducted.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalTaxDeducted.TabIndex = 15
        Me.txtTotalTaxDeducted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTDSPrevEmployer
        '
        Me.txtTDSPrevEmployer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTDSPrevEmployer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDSPrevEmployer.Location = New System.Drawing.Point(1100, 846)
        Me.txtTDSPrevEmployer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTDSPrevEmployer.Name = "txtTDSPrevEmployer"
        Me.txtTDSPrevEmployer.Size = New System.Drawing.Size(126, 23)
        Me.txtTDSPrevEmployer.TabIndex = 14
        Me.txtTDSPrevEmployer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxDeductedCurrEmployer
        '
        Me.txtTaxDeductedCurrEmployer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxDeductedCurrEmployer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxDeductedCurrEmployer.Location = New System.Drawing.Point(1100, 821)
        Me.txtTaxDeductedCurrEmployer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxDeductedCurrEmployer.Name = "txtTaxDeductedCurrEmployer"
        Me.txtTaxDeductedCurrEmployer.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxDeductedCurrEmployer.TabIndex = 13
        Me.txtTaxDeductedCurrEmployer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxAfterRelief
        '
        Me.txtTaxAfterRelief.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxAfterRelief.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxAfterRelief.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxAfterRelief.Location = New System.Drawing.Point(1100, 795)
        Me.txtTaxAfterRelief.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxAfterRelief.Name = "txtTaxAfterRelief"
        Me.txtTaxAfterRelief.ReadOnly = True
        Me.txtTaxAfterRelief.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxAfterRelief.TabIndex = 12
        Me.txtTaxAfterRelief.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRelief
        '
        Me.txtRelief.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRelief.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRelief.Location = New System.Drawing.Point(1100, 769)
        Me.txtRelief.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRelief.Name = "txtRelief"
        Me.txtRelief.Size = New System.Drawing.Size(126, 23)
        Me.txtRelief.TabIndex = 11
        Me.txtRelief.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxPayble
        '
        Me.txtTaxPayble.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxPayble.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxPayble.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxPayble.Location = New System.Drawing.Point(1100, 743)
        Me.txtTaxPayble.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxPayble.Name = "txtTaxPayble"
        Me.txtTaxPayble.ReadOnly = True
        Me.txtTaxPayble.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxPayble.TabIndex = 10
        Me.txtTaxPayble.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHealthEduCess
        '
        Me.txtHealthEduCess.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtHealthEduCess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHealthEduCess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHealthEduCess.Location = New System.Drawing.Point(1100, 718)
        Me.txtHealthEduCess.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHealthEduCess.Name = "txtHealthEduCess"
        Me.txtHealthEduCess.ReadOnly = True
        Me.txtHealthEduCess.Size = New System.Drawing.Size(126, 23)
        Me.txtHealthEduCess.TabIndex = 9
        Me.txtHealthEduCess.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSurcharge
        '
        Me.txtSurcharge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSurcharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurcharge.Location = New System.Drawing.Point(1100, 692)
        Me.txtSurcharge.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSurcharge.Name = "txtSurcharge"
        Me.txtSurcharge.Size = New System.Drawing.Size(126, 23)
        Me.txtSurcharge.TabIndex = 8
        Me.txtSurcharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRebate87A
        '
        Me.txtRebate87A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRebate87A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRebate87A.Location = New System.Drawing.Point(1100, 666)
        Me.txtRebate87A.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRebate87A.Name = "txtRebate87A"
        Me.txtRebate87A.Size = New System.Drawing.Size(126, 23)
        Me.txtRebate87A.TabIndex = 6
        Me.txtRebate87A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxOnTotalIncome
        '
        Me.txtTaxOnTotalIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxOnTotalIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxOnTotalIncome.Location = New System.Drawing.Point(1100, 640)
        Me.txtTaxOnTotalIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxOnTotalIncome.Name = "txtTaxOnTotalIncome"
        Me.txtTaxOnTotalIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxOnTotalIncome.TabIndex = 5
        Me.txtTaxOnTotalIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxableIncome
        '
        Me.txtTotalTaxableIncome.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalTaxableIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxableIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxableIncome.Location = New System.Drawing.Point(1100, 614)
        Me.txtTotalTaxableIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxableIncome.Name = "txtTotalTaxableIncome"
        Me.txtTotalTaxableIncome.ReadOnly = True
        Me.txtTotalTaxableIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalTaxableIncome.TabIndex = 4
        Me.txtTotalTaxableIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAgrDed
        '
        Me.txtAgrDed.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAgrDed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgrDed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgrDed.Location = New System.Drawing.Point(1100, 588)
        Me.txtAgrDed.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAgrDed.Name = "txtAgrDed"
        Me.txtAgrDed.ReadOnly = True
        Me.txtAgrDed.Size = New System.Drawing.Size(126, 23)
        Me.txtAgrDed.TabIndex = 3
        Me.txtAgrDed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(32, 923)
        Me.Label97.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(336, 18)
        Me.Label97.TabIndex = 479
        Me.Label97.Text = "21.        Balance Tax payable / Refund  (19 - 20(iii))"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(83, 880)
        Me.Label98.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(163, 18)
        Me.Label98.TabIndex = 478
        Me.Label98.Text = "(iii)  Total Tax Deducted"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(84, 851)
        Me.Label99.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(622, 18)
        Me.Label99.TabIndex = 477
        Me.Label99.Text = "(ii) Tax collected at source as per Form No. 122 submitted under provisions of s" & _
        "ection 392(4) " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(33, 826)
        Me.Label100.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(672, 18)
        Me.Label100.TabIndex = 476
        Me.Label100.Text = "20.        (i) Tax deducted at source as per Form No. 122 submitted under provisio" & _
        "ns of section 392(4) " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(32, 799)
        Me.Label92.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(215, 18)
        Me.Label92.TabIndex = 475
        Me.Label92.Text = "19.         Net tax payable (17-18)"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(33, 773)
        Me.Label93.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(362, 18)
        Me.Label93.TabIndex = 474
        Me.Label93.Text = "18.         Less: Relief under section 157 (attach details)"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(33, 747)
        Me.Label94.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(239, 18)
        Me.Label94.TabIndex = 473
        Me.Label94.Text = "17.        Tax payable (13+15+16-14)"
        '
        'lblCess
        '
        Me.lblCess.AutoSize = True
        Me.lblCess.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCess.Location = New System.Drawing.Point(33, 721)
        Me.lblCess.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCess.Name = "lblCess"
        Me.lblCess.Size = New System.Drawing.Size(238, 18)
        Me.lblCess.TabIndex = 472
        Me.lblCess.Text = "16.         Health and education cess"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(32, 695)
        Me.Label96.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(269, 18)
        Me.Label96.TabIndex = 471
        Me.Label96.Text = "15.         Surcharge, wherever applicable"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(33, 670)
        Me.Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(316, 18)
        Me.Label88.TabIndex = 469
        Me.Label88.Text = "14.         Rebate under section 156, if applicable"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(33, 644)
        Me.Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(194, 18)
        Me.Label89.TabIndex = 468
        Me.Label89.Text = "13.         Tax on total income"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(33, 618)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(243, 18)
        Me.Label90.TabIndex = 467
        Me.Label90.Text = "12.         Total taxable income (9-11)"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(33, 592)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(927, 18)
        Me.Label91.TabIndex = 466
        Me.Label91.Text = "11.         Aggregate of deductible amount under Chapter VIII [10(a) + 10(b) + 10(c" & _
        ") + 10(d) + 10(e) + 10(f) + 10(g) + 10(h) + 10(i) + 10(j) + 10(l)]"
        '
        'sprDeduction
        '
        Me.sprDeduction.About = "3.0.2004.2005"
        Me.sprDeduction.AccessibleDescription = "sprDeduction, Sheet1, Row 0, Column 0, "
        Me.sprDeduction.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprDeduction.Location = New System.Drawing.Point(33, 452)
        Me.sprDeduction.Margin = New System.Windows.Forms.Padding(4)
        Me.sprDeduction.Name = "sprDeduction"
        Me.sprDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDeduction.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDeduction_Sheet1})
        Me.sprDeduction.Size = New System.Drawing.Size(1227, 105)
        Me.sprDeduction.TabIndex = 463
    End Sub

End Class
