Partial Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.TabPage5.Controls.Add(Me.txt80CCD1BGross)
        Me.TabPage5.Controls.Add(Me.Label116)
        Me.TabPage5.Controls.Add(Me.txt80CCEDeductible)
        Me.TabPage5.Controls.Add(Me.txt80CCD1Deductible)
        Me.TabPage5.Controls.Add(Me.txt80CCCDeductible)
        Me.TabPage5.Controls.Add(Me.txt80CDeductible)
        Me.TabPage5.Controls.Add(Me.Label86)
        Me.TabPage5.Controls.Add(Me.Label104)
        Me.TabPage5.Controls.Add(Me.txt80CCEGross)
        Me.TabPage5.Controls.Add(Me.Label101)
        Me.TabPage5.Controls.Add(Me.txt80CCD1Gross)
        Me.TabPage5.Controls.Add(Me.Label102)
        Me.TabPage5.Controls.Add(Me.txt80CCCGross)
        Me.TabPage5.Controls.Add(Me.Label121)
        Me.TabPage5.Controls.Add(Me.txt80CGross)
        Me.TabPage5.Controls.Add(Me.Label122)
        Me.TabPage5.Controls.Add(Me.Label125)
        Me.TabPage5.Controls.Add(Me.txtTotalOtherSourceIncome)
        Me.TabPage5.Controls.Add(Me.Label77)
        Me.TabPage5.Controls.Add(Me.Label80)
        Me.TabPage5.Controls.Add(Me.txtTotalOtherIncome)
        Me.TabPage5.Controls.Add(Me.Label84)
        Me.TabPage5.Controls.Add(Me.txtGrossTotalIncome)
        Me.TabPage5.Controls.Add(Me.txtTotalHPIncome)
        Me.TabPage5.Controls.Add(Me.Label85)
        Me.TabPage5.Controls.Add(Me.Label103)
        Me.TabPage5.Controls.Add(Me.Label74)
        Me.TabPage5.Controls.Add(Me.Label70)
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
        Me.TabPage5.Controls.Add(Me.sprDeduction)
        Me.TabPage5.Controls.Add(Me.Label79)
        Me.TabPage5.Controls.Add(Me.Label81)
        Me.TabPage5.Controls.Add(Me.Label82)
        Me.TabPage5.Controls.Add(Me.Label83)
        Me.TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage5.Location = New System.Drawing.Point(4, 29)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1400, 722)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Part-B (II)"
        '
        'Label130
        '
        Me.Label130.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.Location = New System.Drawing.Point(28, 930)
        Me.Label130.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(1209, 1)
        Me.Label130.TabIndex = 594
        Me.Label130.Text = "Label130"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Red
        Me.Label87.Location = New System.Drawing.Point(37, 807)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(685, 18)
        Me.Label87.TabIndex = 593
        Me.Label87.Text = "Note : Below Points not present in Notified Form 16 for F.Y. 2018-19 onwards [Giv" & _
    "en only for reference]"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(33, 578)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(935, 18)
        Me.Label91.TabIndex = 592
        Me.Label91.Text = "11.         Aggregate of deductible amount under Chapter VI-A [10(a) + 10(b) + 10" & _
    "(c) + 10(d) + 10(e) + 10(f) + 10(g) + 10(h) + 10(i) + 10(j) + 10(l)]"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.Location = New System.Drawing.Point(81, 421)
        Me.Label129.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(458, 18)
        Me.Label129.TabIndex = 591
        Me.Label129.Text = "(k)     Amount deductible under any other provision(s) of Chapter VI‐A"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.Location = New System.Drawing.Point(1084, 347)
        Me.Label127.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(132, 18)
        Me.Label127.TabIndex = 22
        Me.Label127.Text = "Deductible Amount"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(931, 347)
        Me.Label128.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(127, 18)
        Me.Label128.TabIndex = 21
        Me.Label128.Text = "Qualifying Amount"
        '
        'txtOtherChapVIAQualifying
        '
        Me.txtOtherChapVIAQualifying.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOtherChapVIAQualifying.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherChapVIAQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherChapVIAQualifying.Location = New System.Drawing.Point(943, 546)
        Me.txtOtherChapVIAQualifying.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOtherChapVIAQualifying.Name = "txtOtherChapVIAQualifying"
        Me.txtOtherChapVIAQualifying.ReadOnly = True
        Me.txtOtherChapVIAQualifying.Size = New System.Drawing.Size(126, 23)
        Me.txtOtherChapVIAQualifying.TabIndex = 31
        Me.txtOtherChapVIAQualifying.TabStop = False
        Me.txtOtherChapVIAQualifying.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOtherChapVIAGross
        '
        Me.txtOtherChapVIAGross.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOtherChapVIAGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherChapVIAGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherChapVIAGross.Location = New System.Drawing.Point(799, 546)
        Me.txtOtherChapVIAGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOtherChapVIAGross.Name = "txtOtherChapVIAGross"
        Me.txtOtherChapVIAGross.ReadOnly = True
        Me.txtOtherChapVIAGross.Size = New System.Drawing.Size(126, 23)
        Me.txtOtherChapVIAGross.TabIndex = 30
        Me.txtOtherChapVIAGross.TabStop = False
        Me.txtOtherChapVIAGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(83, 550)
        Me.Label126.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(506, 18)
        Me.Label126.TabIndex = 586
        Me.Label126.Text = "(l)     Total of amount deductible under any other provision(s) of Chapter VI‐A"
        '
        'txtOtherChapVIADeductible
        '
        Me.txtOtherChapVIADeductible.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOtherChapVIADeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherChapVIADeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherChapVIADeductible.Location = New System.Drawing.Point(1099, 546)
        Me.txtOtherChapVIADeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOtherChapVIADeductible.Name = "txtOtherChapVIADeductible"
        Me.txtOtherChapVIADeductible.ReadOnly = True
        Me.txtOtherChapVIADeductible.Size = New System.Drawing.Size(126, 23)
        Me.txtOtherChapVIADeductible.TabIndex = 32
        Me.txtOtherChapVIADeductible.TabStop = False
        Me.txtOtherChapVIADeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80TTADeductible
        '
        Me.txt80TTADeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80TTADeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80TTADeductible.Location = New System.Drawing.Point(1099, 395)
        Me.txt80TTADeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80TTADeductible.Name = "txt80TTADeductible"
        Me.txt80TTADeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80TTADeductible.TabIndex = 28
        Me.txt80TTADeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80TTAQualifying
        '
        Me.txt80TTAQualifying.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80TTAQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80TTAQualifying.Location = New System.Drawing.Point(943, 395)
        Me.txt80TTAQualifying.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80TTAQualifying.Name = "txt80TTAQualifying"
        Me.txt80TTAQualifying.Size = New System.Drawing.Size(126, 23)
        Me.txt80TTAQualifying.TabIndex = 27
        Me.txt80TTAQualifying.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80TTAGross
        '
        Me.txt80TTAGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80TTAGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80TTAGross.Location = New System.Drawing.Point(799, 395)
        Me.txt80TTAGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80TTAGross.Name = "txt80TTAGross"
        Me.txt80TTAGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80TTAGross.TabIndex = 26
        Me.txt80TTAGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.Location = New System.Drawing.Point(83, 399)
        Me.Label124.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(523, 18)
        Me.Label124.TabIndex = 581
        Me.Label124.Text = "(j)     Deduction in respect of interest on deposits in savings account u/s 80TT" & _
    "A"
        '
        'txt80GDeductible
        '
        Me.txt80GDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80GDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80GDeductible.Location = New System.Drawing.Point(1099, 369)
        Me.txt80GDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80GDeductible.Name = "txt80GDeductible"
        Me.txt80GDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80GDeductible.TabIndex = 25
        Me.txt80GDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80GQualifying
        '
        Me.txt80GQualifying.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80GQualifying.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80GQualifying.Location = New System.Drawing.Point(943, 369)
        Me.txt80GQualifying.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80GQualifying.Name = "txt80GQualifying"
        Me.txt80GQualifying.Size = New System.Drawing.Size(126, 23)
        Me.txt80GQualifying.TabIndex = 24
        Me.txt80GQualifying.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80GGross
        '
        Me.txt80GGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80GGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80GGross.Location = New System.Drawing.Point(799, 369)
        Me.txt80GGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80GGross.Name = "txt80GGross"
        Me.txt80GGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80GGross.TabIndex = 23
        Me.txt80GGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(83, 373)
        Me.Label123.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(637, 18)
        Me.Label123.TabIndex = 577
        Me.Label123.Text = "(i)     Total Deduction in respect of donations to certain funds, charitable ins" & _
    "titutions, etc. u/s 80G"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(801, 347)
        Me.Label120.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(105, 18)
        Me.Label120.TabIndex = 20
        Me.Label120.Text = "Gross Amount"
        '
        'txt80EDeductible
        '
        Me.txt80EDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80EDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80EDeductible.Location = New System.Drawing.Point(1099, 321)
        Me.txt80EDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80EDeductible.Name = "txt80EDeductible"
        Me.txt80EDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80EDeductible.TabIndex = 19
        Me.txt80EDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80EGross
        '
        Me.txt80EGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80EGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80EGross.Location = New System.Drawing.Point(941, 321)
        Me.txt80EGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80EGross.Name = "txt80EGross"
        Me.txt80EGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80EGross.TabIndex = 18
        Me.txt80EGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(83, 326)
        Me.Label119.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(527, 18)
        Me.Label119.TabIndex = 573
        Me.Label119.Text = "(h)    Deduction in respect of interest on loan taken for higher education u/s" & _
    " 80E"
        '
        'txt80DDeductible
        '
        Me.txt80DDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80DDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80DDeductible.Location = New System.Drawing.Point(1099, 295)
        Me.txt80DDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80DDeductible.Name = "txt80DDeductible"
        Me.txt80DDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80DDeductible.TabIndex = 17
        Me.txt80DDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80DGross
        '
        Me.txt80DGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80DGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80DGross.Location = New System.Drawing.Point(941, 295)
        Me.txt80DGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80DGross.Name = "txt80DGross"
        Me.txt80DGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80DGross.TabIndex = 16
        Me.txt80DGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.Location = New System.Drawing.Point(83, 299)
        Me.Label118.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(409, 18)
        Me.Label118.TabIndex = 570
        Me.Label118.Text = "(g)    Deduction in respect of health insurance premia u/s 80D"
        '
        'txt80CCD2Deductible
        '
        Me.txt80CCD2Deductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCD2Deductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCD2Deductible.Location = New System.Drawing.Point(1099, 270)
        Me.txt80CCD2Deductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCD2Deductible.Name = "txt80CCD2Deductible"
        Me.txt80CCD2Deductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCD2Deductible.TabIndex = 15
        Me.txt80CCD2Deductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80CCD2Gross
        '
        Me.txt80CCD2Gross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCD2Gross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCD2Gross.Location = New System.Drawing.Point(941, 270)
        Me.txt80CCD2Gross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCD2Gross.Name = "txt80CCD2Gross"
        Me.txt80CCD2Gross.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCD2Gross.TabIndex = 14
        Me.txt80CCD2Gross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.Location = New System.Drawing.Point(83, 273)
        Me.Label117.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(590, 18)
        Me.Label117.TabIndex = 567
        Me.Label117.Text = "(f)     Deduction in respect of contribution by Employer to pension scheme u/s " & _
    "80CCD (2)"
        '
        'txt80CCD1BDeductible
        '
        Me.txt80CCD1BDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCD1BDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCD1BDeductible.Location = New System.Drawing.Point(1099, 244)
        Me.txt80CCD1BDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCD1BDeductible.Name = "txt80CCD1BDeductible"
        Me.txt80CCD1BDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCD1BDeductible.TabIndex = 13
        Me.txt80CCD1BDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80CCD1BGross
        '
        Me.txt80CCD1BGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCD1BGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCD1BGross.Location = New System.Drawing.Point(941, 244)
        Me.txt80CCD1BGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCD1BGross.Name = "txt80CCD1BGross"
        Me.txt80CCD1BGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCD1BGross.TabIndex = 12
        Me.txt80CCD1BGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(83, 247)
        Me.Label116.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(645, 18)
        Me.Label116.TabIndex = 564
        Me.Label116.Text = "(e)    Deductions in respect of amount paid/deposited to notified pension scheme" & _
    " u/s 80CCD (1B)"
        '
        'txt80CCEDeductible
        '
        Me.txt80CCEDeductible.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt80CCEDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCEDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCEDeductible.Location = New System.Drawing.Point(1099, 218)
        Me.txt80CCEDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCEDeductible.Name = "txt80CCEDeductible"
        Me.txt80CCEDeductible.ReadOnly = True
        Me.txt80CCEDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCEDeductible.TabIndex = 11
        Me.txt80CCEDeductible.TabStop = False
        Me.txt80CCEDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80CCD1Deductible
        '
        Me.txt80CCD1Deductible.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt80CCD1Deductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCD1Deductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCD1Deductible.Location = New System.Drawing.Point(1099, 192)
        Me.txt80CCD1Deductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCD1Deductible.Name = "txt80CCD1Deductible"
        Me.txt80CCD1Deductible.ReadOnly = True
        Me.txt80CCD1Deductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCD1Deductible.TabIndex = 9
        Me.txt80CCD1Deductible.TabStop = False
        Me.txt80CCD1Deductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80CCCDeductible
        '
        Me.txt80CCCDeductible.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt80CCCDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCCDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCCDeductible.Location = New System.Drawing.Point(1099, 166)
        Me.txt80CCCDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCCDeductible.Name = "txt80CCCDeductible"
        Me.txt80CCCDeductible.ReadOnly = True
        Me.txt80CCCDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCCDeductible.TabIndex = 561
        Me.txt80CCCDeductible.TabStop = False
        Me.txt80CCCDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt80CDeductible
        '
        Me.txt80CDeductible.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt80CDeductible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CDeductible.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CDeductible.Location = New System.Drawing.Point(1099, 140)
        Me.txt80CDeductible.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CDeductible.Name = "txt80CDeductible"
        Me.txt80CDeductible.ReadOnly = True
        Me.txt80CDeductible.Size = New System.Drawing.Size(126, 23)
        Me.txt80CDeductible.TabIndex = 7
        Me.txt80CDeductible.TabStop = False
        Me.txt80CDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(1089, 121)
        Me.Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(132, 18)
        Me.Label86.TabIndex = 5
        Me.Label86.Text = "Deductible Amount"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(944, 121)
        Me.Label104.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(105, 18)
        Me.Label104.TabIndex = 4
        Me.Label104.Text = "Gross Amount"
        '
        'txt80CCEGross
        '
        Me.txt80CCEGross.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txt80CCEGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCEGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCEGross.Location = New System.Drawing.Point(941, 218)
        Me.txt80CCEGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCEGross.Name = "txt80CCEGross"
        Me.txt80CCEGross.ReadOnly = True
        Me.txt80CCEGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCEGross.TabIndex = 10
        Me.txt80CCEGross.TabStop = False
        Me.txt80CCEGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(83, 222)
        Me.Label101.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(358, 18)
        Me.Label101.TabIndex = 556
        Me.Label101.Text = "(d)    Total deduction u/s  80C, 80CCC and 80CCD(1)"
        '
        'txt80CCD1Gross
        '
        Me.txt80CCD1Gross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCD1Gross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCD1Gross.Location = New System.Drawing.Point(941, 192)
        Me.txt80CCD1Gross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCD1Gross.Name = "txt80CCD1Gross"
        Me.txt80CCD1Gross.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCD1Gross.TabIndex = 8
        Me.txt80CCD1Gross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(83, 196)
        Me.Label102.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(582, 18)
        Me.Label102.TabIndex = 554
        Me.Label102.Text = "(c)    Deduction in respect of contribution by taxpayer to pension scheme u/s 8" & _
    "0CCD (1)"
        '
        'txt80CCCGross
        '
        Me.txt80CCCGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CCCGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CCCGross.Location = New System.Drawing.Point(941, 166)
        Me.txt80CCCGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CCCGross.Name = "txt80CCCGross"
        Me.txt80CCCGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80CCCGross.TabIndex = 553
        Me.txt80CCCGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.Location = New System.Drawing.Point(83, 169)
        Me.Label121.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(513, 18)
        Me.Label121.TabIndex = 552
        Me.Label121.Text = "(b)    Deduction in respect of contribution to certain pension funds u/s 80CCC"
        '
        'txt80CGross
        '
        Me.txt80CGross.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt80CGross.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt80CGross.Location = New System.Drawing.Point(941, 140)
        Me.txt80CGross.Margin = New System.Windows.Forms.Padding(4)
        Me.txt80CGross.Name = "txt80CGross"
        Me.txt80CGross.Size = New System.Drawing.Size(126, 23)
        Me.txt80CGross.TabIndex = 6
        Me.txt80CGross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.Location = New System.Drawing.Point(83, 144)
        Me.Label122.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(622, 18)
        Me.Label122.TabIndex = 550
        Me.Label122.Text = "(a)    Deduction in respect of life insurance premia, contributions to provide" & _
    "nt fund etc. u/s 80C"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.Location = New System.Drawing.Point(31, 121)
        Me.Label125.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(258, 18)
        Me.Label125.TabIndex = 549
        Me.Label125.Text = "10.       Deductions under Chapter VI-A"
        '
        'txtTotalOtherSourceIncome
        '
        Me.txtTotalOtherSourceIncome.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalOtherSourceIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalOtherSourceIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalOtherSourceIncome.Location = New System.Drawing.Point(1101, 70)
        Me.txtTotalOtherSourceIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalOtherSourceIncome.Name = "txtTotalOtherSourceIncome"
        Me.txtTotalOtherSourceIncome.ReadOnly = True
        Me.txtTotalOtherSourceIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalOtherSourceIncome.TabIndex = 2
        Me.txtTotalOtherSourceIncome.TabStop = False
        Me.txtTotalOtherSourceIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(33, 100)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(222, 18)
        Me.Label77.TabIndex = 517
        Me.Label77.Text = "9.         Gross total income (6+8)"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(33, 74)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(494, 18)
        Me.Label80.TabIndex = 516
        Me.Label80.Text = "8.         Total amount of other income reported by the employee [7(a)+7(b)]"
        '
        'txtTotalOtherIncome
        '
        Me.txtTotalOtherIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalOtherIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalOtherIncome.Location = New System.Drawing.Point(944, 47)
        Me.txtTotalOtherIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalOtherIncome.Name = "txtTotalOtherIncome"
        Me.txtTotalOtherIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalOtherIncome.TabIndex = 1
        Me.txtTotalOtherIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(84, 50)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(391, 18)
        Me.Label84.TabIndex = 514
        Me.Label84.Text = "(b)  Income under the head Other Sources offered for TDS"
        '
        'txtGrossTotalIncome
        '
        Me.txtGrossTotalIncome.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtGrossTotalIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGrossTotalIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrossTotalIncome.Location = New System.Drawing.Point(1101, 96)
        Me.txtGrossTotalIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtGrossTotalIncome.Name = "txtGrossTotalIncome"
        Me.txtGrossTotalIncome.ReadOnly = True
        Me.txtGrossTotalIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtGrossTotalIncome.TabIndex = 3
        Me.txtGrossTotalIncome.TabStop = False
        Me.txtGrossTotalIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalHPIncome
        '
        Me.txtTotalHPIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalHPIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalHPIncome.Location = New System.Drawing.Point(944, 21)
        Me.txtTotalHPIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalHPIncome.Name = "txtTotalHPIncome"
        Me.txtTotalHPIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalHPIncome.TabIndex = 0
        Me.txtTotalHPIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(84, 25)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(607, 18)
        Me.Label85.TabIndex = 513
        Me.Label85.Text = "(a)  Income (or admissible loss) from house property reported by employee offer" & _
    "ed for TDS"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(33, 4)
        Me.Label103.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(572, 18)
        Me.Label103.TabIndex = 512
        Me.Label103.Text = "7.         Add: Any other income reported by the employee under as per section" & _
    " 192 (2B)"
        '
        'Label74
        '
        Me.Label74.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label74.Location = New System.Drawing.Point(791, 0)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(1, 574)
        Me.Label74.TabIndex = 500
        Me.Label74.Text = "Label74"
        '
        'Label70
        '
        Me.Label70.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label70.Location = New System.Drawing.Point(929, 0)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(1, 574)
        Me.Label70.TabIndex = 499
        Me.Label70.Text = "Label70"
        '
        'Label105
        '
        Me.Label105.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label105.Location = New System.Drawing.Point(1075, 4)
        Me.Label105.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(1, 926)
        Me.Label105.TabIndex = 498
        Me.Label105.Text = "Label105"
        '
        'txtTaxPayableOrRefund
        '
        Me.txtTaxPayableOrRefund.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxPayableOrRefund.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxPayableOrRefund.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxPayableOrRefund.Location = New System.Drawing.Point(1099, 902)
        Me.txtTaxPayableOrRefund.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxPayableOrRefund.Name = "txtTaxPayableOrRefund"
        Me.txtTaxPayableOrRefund.ReadOnly = True
        Me.txtTaxPayableOrRefund.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxPayableOrRefund.TabIndex = 45
        Me.txtTaxPayableOrRefund.TabStop = False
        Me.txtTaxPayableOrRefund.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxDeducted
        '
        Me.txtTotalTaxDeducted.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalTaxDeducted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxDeducted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxDeducted.Location = New System.Drawing.Point(1099, 876)
        Me.txtTotalTaxDeducted.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeducted.Name = "txtTotalTaxDeducted"
        Me.txtTotalTaxDeducted.ReadOnly = True
        Me.txtTotalTaxDeducted.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalTaxDeducted.TabIndex = 44
        Me.txtTotalTaxDeducted.TabStop = False
        Me.txtTotalTaxDeducted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTDSPrevEmployer
        '
        Me.txtTDSPrevEmployer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTDSPrevEmployer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDSPrevEmployer.Location = New System.Drawing.Point(1099, 850)
        Me.txtTDSPrevEmployer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTDSPrevEmployer.Name = "txtTDSPrevEmployer"
        Me.txtTDSPrevEmployer.Size = New System.Drawing.Size(126, 23)
        Me.txtTDSPrevEmployer.TabIndex = 43
        Me.txtTDSPrevEmployer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxDeductedCurrEmployer
        '
        Me.txtTaxDeductedCurrEmployer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxDeductedCurrEmployer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxDeductedCurrEmployer.Location = New System.Drawing.Point(1099, 825)
        Me.txtTaxDeductedCurrEmployer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxDeductedCurrEmployer.Name = "txtTaxDeductedCurrEmployer"
        Me.txtTaxDeductedCurrEmployer.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxDeductedCurrEmployer.TabIndex = 42
        Me.txtTaxDeductedCurrEmployer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxAfterRelief
        '
        Me.txtTaxAfterRelief.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxAfterRelief.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxAfterRelief.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxAfterRelief.Location = New System.Drawing.Point(1099, 782)
        Me.txtTaxAfterRelief.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxAfterRelief.Name = "txtTaxAfterRelief"
        Me.txtTaxAfterRelief.ReadOnly = True
        Me.txtTaxAfterRelief.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxAfterRelief.TabIndex = 41
        Me.txtTaxAfterRelief.TabStop = False
        Me.txtTaxAfterRelief.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRelief
        '
        Me.txtRelief.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRelief.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRelief.Location = New System.Drawing.Point(1099, 756)
        Me.txtRelief.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRelief.Name = "txtRelief"
        Me.txtRelief.Size = New System.Drawing.Size(126, 23)
        Me.txtRelief.TabIndex = 40
        Me.txtRelief.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxPayble
        '
        Me.txtTaxPayble.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxPayble.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxPayble.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxPayble.Location = New System.Drawing.Point(1099, 730)
        Me.txtTaxPayble.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxPayble.Name = "txtTaxPayble"
        Me.txtTaxPayble.ReadOnly = True
        Me.txtTaxPayble.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxPayble.TabIndex = 39
        Me.txtTaxPayble.TabStop = False
        Me.txtTaxPayble.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHealthEduCess
        '
        Me.txtHealthEduCess.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtHealthEduCess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHealthEduCess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHealthEduCess.Location = New System.Drawing.Point(1099, 704)
        Me.txtHealthEduCess.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHealthEduCess.Name = "txtHealthEduCess"
        Me.txtHealthEduCess.ReadOnly = True
        Me.txtHealthEduCess.Size = New System.Drawing.Size(126, 23)
        Me.txtHealthEduCess.TabIndex = 38
        Me.txtHealthEduCess.TabStop = False
        Me.txtHealthEduCess.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSurcharge
        '
        Me.txtSurcharge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSurcharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurcharge.Location = New System.Drawing.Point(1099, 678)
        Me.txtSurcharge.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSurcharge.Name = "txtSurcharge"
        Me.txtSurcharge.Size = New System.Drawing.Size(126, 23)
        Me.txtSurcharge.TabIndex = 37
        Me.txtSurcharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRebate87A
        '
        Me.txtRebate87A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRebate87A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRebate87A.Location = New System.Drawing.Point(1099, 652)
        Me.txtRebate87A.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRebate87A.Name = "txtRebate87A"
        Me.txtRebate87A.Size = New System.Drawing.Size(126, 23)
        Me.txtRebate87A.TabIndex = 36
        Me.txtRebate87A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxOnTotalIncome
        '
        Me.txtTaxOnTotalIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxOnTotalIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxOnTotalIncome.Location = New System.Drawing.Point(1099, 626)
        Me.txtTaxOnTotalIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxOnTotalIncome.Name = "txtTaxOnTotalIncome"
        Me.txtTaxOnTotalIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxOnTotalIncome.TabIndex = 35
        Me.txtTaxOnTotalIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTaxableIncome
        '
        Me.txtTotalTaxableIncome.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalTaxableIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalTaxableIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTaxableIncome.Location = New System.Drawing.Point(1099, 601)
        Me.txtTotalTaxableIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxableIncome.Name = "txtTotalTaxableIncome"
        Me.txtTotalTaxableIncome.ReadOnly = True
        Me.txtTotalTaxableIncome.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalTaxableIncome.TabIndex = 34
        Me.txtTotalTaxableIncome.TabStop = False
        Me.txtTotalTaxableIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAgrDed
        '
        Me.txtAgrDed.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAgrDed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgrDed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgrDed.Location = New System.Drawing.Point(1099, 575)
        Me.txtAgrDed.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAgrDed.Name = "txtAgrDed"
        Me.txtAgrDed.ReadOnly = True
        Me.txtAgrDed.Size = New System.Drawing.Size(126, 23)
        Me.txtAgrDed.TabIndex = 33
        Me.txtAgrDed.TabStop = False
        Me.txtAgrDed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(36, 906)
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
        Me.Label98.Location = New System.Drawing.Point(89, 880)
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
        Me.Label99.Location = New System.Drawing.Point(89, 854)
        Me.Label99.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(289, 18)
        Me.Label99.TabIndex = 477
        Me.Label99.Text = "(ii)  Tax Deducted by Previous Employer(s)"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(36, 828)
        Me.Label100.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(463, 18)
        Me.Label100.TabIndex = 476
        Me.Label100.Text = "20.        (i)  Tax Deducted by Current Employer as per Annexure-A && B"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(35, 785)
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
        Me.Label93.Location = New System.Drawing.Point(33, 759)
        Me.Label93.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(354, 18)
        Me.Label93.TabIndex = 474
        Me.Label93.Text = "18.         Less: Relief under section 89 (attach details)"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(33, 734)
        Me.Label94.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(239, 18)
        Me.Label94.TabIndex = 473
        Me.Label94.Text = "17.        Tax payable (13+15+16-14)"
    End Sub
End Class
