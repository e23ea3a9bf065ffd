Partial Class frmForm16
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm16))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim ComboBoxCellType2 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType3 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType10 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.txtTotalTaxDeducted.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalTaxDeducted.Name = "txtTotalTaxDeducted"
        Me.txtTotalTaxDeducted.ReadOnly = True
        Me.txtTotalTaxDeducted.Size = New System.Drawing.Size(126, 24)
        Me.txtTotalTaxDeducted.TabIndex = 15
        Me.txtTotalTaxDeducted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTDSPrevEmployer
        '
        Me.txtTDSPrevEmployer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTDSPrevEmployer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDSPrevEmployer.Location = New System.Drawing.Point(1080, 683)
        Me.txtTDSPrevEmployer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTDSPrevEmployer.Name = "txtTDSPrevEmployer"
        Me.txtTDSPrevEmployer.Size = New System.Drawing.Size(126, 24)
        Me.txtTDSPrevEmployer.TabIndex = 14
        Me.txtTDSPrevEmployer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxDeductedCurrEmployer
        '
        Me.txtTaxDeductedCurrEmployer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxDeductedCurrEmployer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxDeductedCurrEmployer.Location = New System.Drawing.Point(1080, 655)
        Me.txtTaxDeductedCurrEmployer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxDeductedCurrEmployer.Name = "txtTaxDeductedCurrEmployer"
        Me.txtTaxDeductedCurrEmployer.Size = New System.Drawing.Size(126, 24)
        Me.txtTaxDeductedCurrEmployer.TabIndex = 13
        Me.txtTaxDeductedCurrEmployer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxAfterRelief
        '
        Me.txtTaxAfterRelief.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxAfterRelief.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxAfterRelief.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxAfterRelief.Location = New System.Drawing.Point(1080, 626)
        Me.txtTaxAfterRelief.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxAfterRelief.Name = "txtTaxAfterRelief"
        Me.txtTaxAfterRelief.ReadOnly = True
        Me.txtTaxAfterRelief.Size = New System.Drawing.Size(126, 24)
        Me.txtTaxAfterRelief.TabIndex = 12
        Me.txtTaxAfterRelief.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRelief
        '
        Me.txtRelief.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRelief.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRelief.Location = New System.Drawing.Point(1080, 598)
        Me.txtRelief.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRelief.Name = "txtRelief"
        Me.txtRelief.Size = New System.Drawing.Size(126, 24)
        Me.txtRelief.TabIndex = 11
        Me.txtRelief.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxPayble
        '
        Me.txtTaxPayble.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxPayble.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxPayble.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxPayble.Location = New System.Drawing.Point(1080, 570)
        Me.txtTaxPayble.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxPayble.Name = "txtTaxPayble"
        Me.txtTaxPayble.ReadOnly = True
        Me.txtTaxPayble.Size = New System.Drawing.Size(126, 24)
        Me.txtTaxPayble.TabIndex = 10
        Me.txtTaxPayble.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEC
        '
        Me.txtEC.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEC.Location = New System.Drawing.Point(1080, 542)
        Me.txtEC.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEC.Name = "txtEC"
        Me.txtEC.ReadOnly = True
        Me.txtEC.Size = New System.Drawing.Size(126, 24)
        Me.txtEC.TabIndex = 9
        Me.txtEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSurcharge
        '
        Me.txtSurcharge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSurcharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSurcharge.Location = New System.Drawing.Point(1080, 513)
        Me.txtSurcharge.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSurcharge.Name = "txtSurcharge"
        Me.txtSurcharge.Size = New System.Drawing.Size(126, 24)
        Me.txtSurcharge.TabIndex = 8
        Me.txtSurcharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxAfterRebate
        '
        Me.txtTaxAfterRebate.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTaxAfterRebate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxAfterRebate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxAfterRebate.Location = New System.Drawing.Point(1080, 485)
        Me.txtTaxAfterRebate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxAfterRebate.Name = "txtTaxAfterRebate"
        Me.txtTaxAfterRebate.ReadOnly = True
        Me.txtTaxAfterRebate.Size = New System.Drawing.Size(126, 24)
        Me.txtTaxAfterRebate.TabIndex = 7
        Me.txtTaxAfterRebate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRebate87A
        '
        Me.txtRebate87A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRebate87A.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRebate87A.Location = New System.Drawing.Point(1080, 457)
        Me.txtRebate87A.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRebate87A.Name = "txtRebate87A"
        Me.txtRebate87A.Size = New System.Drawing.Size(126, 24)
        Me.txtRebate87A.TabIndex = 6
        Me.txtRebate87A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTaxOn11
        '
        Me.txtTaxOn11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxOn11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxOn11.Location = New System.Drawing.Point(1080, 428)
        Me.txtTaxOn11.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxOn11.Name = "txtTaxOn11"
        Me.txtTaxOn11.Size = New System.Drawing.Size(126, 24)
        Me.txtTaxOn11.TabIndex = 5
        Me.txtTaxOn11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotIncome
        '
        Me.txtTotIncome.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotIncome.Location = New System.Drawing.Point(1080, 400)
        Me.txtTotIncome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotIncome.Name = "txtTotIncome"
        Me.txtTotIncome.ReadOnly = True
        Me.txtTotIncome.Size = New System.Drawing.Size(126, 24)
        Me.txtTotIncome.TabIndex = 4
        Me.txtTotIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAgrDed
        '
        Me.txtAgrDed.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAgrDed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAgrDed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgrDed.Location = New System.Drawing.Point(1080, 372)
        Me.txtAgrDed.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAgrDed.Name = "txtAgrDed"
        Me.txtAgrDed.ReadOnly = True
        Me.txtAgrDed.Size = New System.Drawing.Size(126, 24)
        Me.txtAgrDed.TabIndex = 3
        Me.txtAgrDed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(32, 746)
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
        Me.Label98.Location = New System.Drawing.Point(83, 713)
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
        Me.Label99.Location = New System.Drawing.Point(84, 684)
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
        Me.Label100.Location = New System.Drawing.Point(33, 656)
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
        Me.Label92.Location = New System.Drawing.Point(32, 628)
        Me.Label92.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(201, 18)
        Me.Label92.TabIndex = 475
        Me.Label92.Text = "19.         Tax payable (17 - 18)"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(33, 599)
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
        Me.Label94.Location = New System.Drawing.Point(33, 571)
        Me.Label94.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(240, 18)
        Me.Label94.TabIndex = 473
        Me.Label94.Text = "17.         Tax Payable (14 + 15 + 16)"
        '
        'lblCess
        '
        Me.lblCess.AutoSize = True
        Me.lblCess.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCess.Location = New System.Drawing.Point(33, 543)
        Me.lblCess.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCess.Name = "lblCess"
        Me.lblCess.Size = New System.Drawing.Size(449, 18)
        Me.lblCess.TabIndex = 472
        Me.lblCess.Text = "16.         Education cess @ 3% (on tax computed at S. No. 14 + 15)"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(32, 514)
        Me.Label96.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(169, 18)
        Me.Label96.TabIndex = 471
        Me.Label96.Text = "15.        Surcharge on 14"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(33, 486)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(222, 18)
        Me.Label87.TabIndex = 470
        Me.Label87.Text = "14.        Tax After Rebate u/s 87A"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(33, 458)
        Me.Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(164, 18)
        Me.Label88.TabIndex = 469
        Me.Label88.Text = "13.         Rebate u/s 87A"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(33, 430)
        Me.Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(199, 18)
        Me.Label89.TabIndex = 468
        Me.Label89.Text = "12.         Tax on Total Income"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(33, 401)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(205, 18)
        Me.Label90.TabIndex = 467
        Me.Label90.Text = "11.         Total Income ( 8 -10 )"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(33, 373)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(390, 18)
        Me.Label91.TabIndex = 466
        Me.Label91.Text = "10.         Aggregat of deductible amount under Chapter VI-A"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(52, 204)
        Me.Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(455, 18)
        Me.Label86.TabIndex = 465
        Me.Label86.Text = "(B)    Other sections (e.g. 80E, 80G, 80TTA etc.) under Chapter VI-A."
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(32, 181)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(1028, 18)
        Me.Label85.TabIndex = 464
        Me.Label85.Text = "Note: 1. Aggregate amount deductible u/s 80C, 80CCC and 80CCD(1) shall not exceed " &
    "Rs. 100000 for FY 2013-14 and Rs.150000 for F.Y. 2014-15 onwards"
        '
        'sprDeduction
        '
        Me.sprDeduction.About = "3.0.2004.2005"
        Me.sprDeduction.AccessibleDescription = "sprDeduction, Sheet1, Row 0, Column 0, "
        Me.sprDeduction.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprDeduction.Location = New System.Drawing.Point(56, 226)
        Me.sprDeduction.Margin = New System.Windows.Forms.Padding(4)
        Me.sprDeduction.Name = "sprDeduction"
        Me.sprDeduction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprDeduction.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprDeduction_Sheet1})
        Me.sprDeduction.Size = New System.Drawing.Size(887, 142)
        Me.sprDeduction.TabIndex = 463
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprDeduction.TextTipAppearance = TipAppearance1
        Me.sprDeduction.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprDeduction.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprDeduction_Sheet1
        '
        Me.sprDeduction_Sheet1.Reset()
        Me.sprDeduction_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprDeduction_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprDeduction_Sheet1.ColumnCount = 5
        Me.sprDeduction_Sheet1.RowCount = 5
        Me.sprDeduction_Sheet1.Cells.Get(0, 0).Value = ""
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Deduction For"
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Sections"
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Gross Amount"
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Qualifying Amount"
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprDeduction_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Deductible Amount"
        Me.sprDeduction_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprDeduction_Sheet1.ColumnHeader.Rows.Get(0).Height = 32.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType1.Editable = True
        ComboBoxCellType1.Items = New String() {"Mediclaim Insurance Premium", "Maintenance & Treatment of Handicapped Dependent", "Medical Treatment of Specified Disease", "Repayment of Loan for Higher Education", "Donations for Scientific Research or Rural Development", "Permanent Physical Disability", "Profits from industrial undertakings engaged in Infrastructure development, etc", "Profits from industrial undertakings other than Infrastructure development", "Royalty income of aurthors of books other than text books", "Royalty on patents", "Interest on Investments & Deposites", "Rent Paid for Residential Accomodtion", "Donations to Certain Funds, Charitable Institutions", "Donation to Political Party or an Electoral Trust", "Other Deduction under Chapter VIA", "Interest on deposits in saving account.", "Deductions on Home Loan Interest for First Time Home Owners", "Additional contribution to NPS u/s 80CCD(1B)", "Exemption of interest from banks, post office (senior citizens)"}
        ComboBoxCellType1.ListWidth = 0
        Me.sprDeduction_Sheet1.Columns.Get(0).CellType = ComboBoxCellType1
        Me.sprDeduction_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprDeduction_Sheet1.Columns.Get(0).Label = "Deduction For"
        Me.sprDeduction_Sheet1.Columns.Get(0).Width = 275.0!
        TextCellType1.MaxLength = 500
        TextCellType1.Multiline = True
        TextCellType1.WordWrap = True
        Me.sprDeduction_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprDeduction_Sheet1.Columns.Get(1).Label = "Sections"
        Me.sprDeduction_Sheet1.Columns.Get(1).Width = 87.0!
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 99999999999999R
        NumberCellType1.MinimumValue = -9999999999999R
        Me.sprDeduction_Sheet1.Columns.Get(2).CellType = NumberCellType1
        Me.sprDeduction_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDeduction_Sheet1.Columns.Get(2).Label = "Gross Amount"
        Me.sprDeduction_Sheet1.Columns.Get(2).Width = 82.0!
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 99999999999999R
        NumberCellType2.MinimumValue = -9999999999999R
        Me.sprDeduction_Sheet1.Columns.Get(3).CellType = NumberCellType2
        Me.sprDeduction_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDeduction_Sheet1.Columns.Get(3).Label = "Qualifying Amount"
        Me.sprDeduction_Sheet1.Columns.Get(3).Width = 81.0!
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 99999999999999R
        NumberCellType3.MinimumValue = -9999999999999R
        Me.sprDeduction_Sheet1.Columns.Get(4).CellType = NumberCellType3
        Me.sprDeduction_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprDeduction_Sheet1.Columns.Get(4).Label = "Deductible Amount"
        Me.sprDeduction_Sheet1.Columns.Get(4).Width = 82.0!
        Me.sprDeduction_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprDeduction_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprDeduction_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprDeduction_Sheet1.SheetCornerStyle.BackColor = System.Drawing.SystemColors.Control
        Me.sprDeduction_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprDeduction_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprInvestment
        '
        Me.sprInvestment.About = "3.0.2004.2005"
        Me.sprInvestment.AccessibleDescription = "sprInvestment, Sheet1, Row 0, Column 0, "
        Me.sprInvestment.BackColor = System.Drawing.Color.Transparent
        Me.sprInvestment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprInvestment.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprInvestment.Location = New System.Drawing.Point(56, 43)
        Me.sprInvestment.Margin = New System.Windows.Forms.Padding(4)
        Me.sprInvestment.Name = "sprInvestment"
        Me.sprInvestment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprInvestment.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprInvestment_Sheet1})
        Me.sprInvestment.Size = New System.Drawing.Size(799, 132)
        Me.sprInvestment.TabIndex = 462
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprInvestment.TextTipAppearance = TipAppearance2
        Me.sprInvestment.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprInvestment.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprInvestment_Sheet1
        '
        Me.sprInvestment_Sheet1.Reset()
        Me.sprInvestment_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprInvestment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprInvestment_Sheet1.ColumnCount = 3
        Me.sprInvestment_Sheet1.RowCount = 5
        Me.sprInvestment_Sheet1.Cells.Get(0, 0).Value = ""
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Investments"
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Sections"
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprInvestment_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Amount"
        Me.sprInvestment_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInvestment_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprInvestment_Sheet1.ColumnHeader.Rows.Get(0).Height = 26.0!
        ComboBoxCellType2.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType2.Editable = True
        ComboBoxCellType2.Items = New String() {"Life Insurance Premia", "Public Provident Fund", "Statutory Provident Fund", "Recognised Provident Fund", "National Saving Certificate", "Accrued Interest on NSC", "House Loan Repayment (HBA)", "Unit Linked Insurance Plan", "Group Insurance Scheme", "IDBI Bonds", "ICICI Bonds", "Deferred Annuity Scheme", "Approved Superannuation Fund", "Tuition Fees", "Post Office Saving Bank (CTD)", "Eligible Equity Shares or Debentures", "Units of Approved Mutual Fund", "Central Government Security", "Deposit Scheme by Central Government", "Infrastructure Bonds", "Contribution to Pension Funds u/s 80CCC", "Employees Contribution to New Pension Scheme u/s 80CCD(1)", "Employer Contribution to New Pension Scheme u/s 80CCD(2)", "Contribution by the Central Govt. to Pension Scheme u/s 80CCD", "Other (Specify)"}
        Me.sprInvestment_Sheet1.Columns.Get(0).CellType = ComboBoxCellType2
        Me.sprInvestment_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprInvestment_Sheet1.Columns.Get(0).Label = "Investments"
        Me.sprInvestment_Sheet1.Columns.Get(0).Width = 325.0!
        TextCellType2.MaxLength = 500
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        Me.sprInvestment_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprInvestment_Sheet1.Columns.Get(1).Label = "Sections"
        Me.sprInvestment_Sheet1.Columns.Get(1).Width = 103.0!
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 99999999999999R
        NumberCellType4.MinimumValue = -99999999999999R
        Me.sprInvestment_Sheet1.Columns.Get(2).CellType = NumberCellType4
        Me.sprInvestment_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprInvestment_Sheet1.Columns.Get(2).Label = "Amount"
        Me.sprInvestment_Sheet1.Columns.Get(2).Width = 114.0!
        Me.sprInvestment_Sheet1.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprInvestment_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprInvestment_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprInvestment_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprInvestment_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprInvestment_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprInvestment_Sheet1.SheetCornerStyle.BackColor = System.Drawing.SystemColors.Control
        Me.sprInvestment_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprInvestment_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(313, 21)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(268, 18)
        Me.Label84.TabIndex = 461
        Me.Label84.Text = "(A)    sections 80C, 80CCC and 80CCD"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(33, 21)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(249, 18)
        Me.Label80.TabIndex = 460
        Me.Label80.Text = "9.         Deduction under Chapter VI A"
        '
        'Label79
        '
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(23, 775)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(1199, 1)
        Me.Label79.TabIndex = 459
        Me.Label79.Text = "Label79"
        '
        'Label81
        '
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.Location = New System.Drawing.Point(1223, 14)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(1, 763)
        Me.Label81.TabIndex = 457
        Me.Label81.Text = "Label81"
        '
        'Label82
        '
        Me.Label82.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label82.Location = New System.Drawing.Point(23, 12)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(1, 763)
        Me.Label82.TabIndex = 456
        Me.Label82.Text = "Label82"
        '
        'Label83
        '
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(24, 12)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(1199, 1)
        Me.Label83.TabIndex = 455
        Me.Label83.Text = "Label83"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.btnSaveCustomNoAndStatus)
        Me.TabPage6.Controls.Add(Me.btnExportRegister)
        Me.TabPage6.Controls.Add(Me.btnPreviewRegister)
        Me.TabPage6.Controls.Add(Me.sprRegister)
        Me.TabPage6.Location = New System.Drawing.Point(4, 29)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1289, 783)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Certificate Register"
        '
        'btnSaveCustomNoAndStatus
        '
        Me.btnSaveCustomNoAndStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveCustomNoAndStatus.Location = New System.Drawing.Point(9, 17)
        Me.btnSaveCustomNoAndStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSaveCustomNoAndStatus.Name = "btnSaveCustomNoAndStatus"
        Me.btnSaveCustomNoAndStatus.Size = New System.Drawing.Size(255, 33)
        Me.btnSaveCustomNoAndStatus.TabIndex = 399
        Me.btnSaveCustomNoAndStatus.Text = "Save Custom No. && Status"
        Me.btnSaveCustomNoAndStatus.UseVisualStyleBackColor = True
        '
        'btnExportRegister
        '
        Me.btnExportRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExportRegister.Location = New System.Drawing.Point(408, 17)
        Me.btnExportRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExportRegister.Name = "btnExportRegister"
        Me.btnExportRegister.Size = New System.Drawing.Size(141, 33)
        Me.btnExportRegister.TabIndex = 398
        Me.btnExportRegister.Text = "Export to Excel"
        Me.btnExportRegister.UseVisualStyleBackColor = True
        '
        'btnPreviewRegister
        '
        Me.btnPreviewRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreviewRegister.Location = New System.Drawing.Point(272, 17)
        Me.btnPreviewRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPreviewRegister.Name = "btnPreviewRegister"
        Me.btnPreviewRegister.Size = New System.Drawing.Size(128, 33)
        Me.btnPreviewRegister.TabIndex = 397
        Me.btnPreviewRegister.Text = "Preview/Print"
        Me.btnPreviewRegister.UseVisualStyleBackColor = True
        '
        'sprRegister
        '
        Me.sprRegister.About = "3.0.2004.2005"
        Me.sprRegister.AccessibleDescription = "sprRegister, Sheet1, Row 0, Column 0, "
        Me.sprRegister.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprRegister.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprRegister.Location = New System.Drawing.Point(9, 58)
        Me.sprRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.sprRegister.Name = "sprRegister"
        Me.sprRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprRegister.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprRegister_Sheet1})
        Me.sprRegister.Size = New System.Drawing.Size(1209, 454)
        Me.sprRegister.TabIndex = 396
        TipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprRegister.TextTipAppearance = TipAppearance3
        Me.sprRegister.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprRegister.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprRegister_Sheet1
        '
        Me.sprRegister_Sheet1.Reset()
        Me.sprRegister_Sheet1.SheetName = "Sheet1"
        'Formulas and custom names must be loaded with R1C1 reference style
        Me.sprRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprRegister_Sheet1.ColumnCount = 13
        Me.sprRegister_Sheet1.RowCount = 5
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Auto Cert.No."
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Custom Cert. No."
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Certificate Status"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Period From"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Period To"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "Employee Name"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "PAN"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "Total Income"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "Tax Payable"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "Tax Deducted in Respect of Employee"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "Tax Deposited in Respect of Employee"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "Annexure-I No. of Record"
        Me.sprRegister_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "Annexure-II No. of Record"
        Me.sprRegister_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprRegister_Sheet1.ColumnHeader.Rows.Get(0).Height = 42.0!
        Me.sprRegister_Sheet1.Columns.Get(0).CellType = TextCellType3
        Me.sprRegister_Sheet1.Columns.Get(0).Label = "Auto Cert.No."
        Me.sprRegister_Sheet1.Columns.Get(0).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(0).Width = 146.0!
        Me.sprRegister_Sheet1.Columns.Get(1).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(1).AllowAutoSort = True
        Me.sprRegister_Sheet1.Columns.Get(1).CellType = TextCellType4
        Me.sprRegister_Sheet1.Columns.Get(1).Label = "Custom Cert. No."
        Me.sprRegister_Sheet1.Columns.Get(1).Width = 106.0!
        Me.sprRegister_Sheet1.Columns.Get(2).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(2).AllowAutoSort = True
        ComboBoxCellType3.ButtonAlign = FarPoint.Win.ButtonAlign.Left
        ComboBoxCellType3.Items = New String() {"Prepared", "Issued"}
        Me.sprRegister_Sheet1.Columns.Get(2).CellType = ComboBoxCellType3
        Me.sprRegister_Sheet1.Columns.Get(2).Label = "Certificate Status"
        Me.sprRegister_Sheet1.Columns.Get(2).Width = 109.0!
        Me.sprRegister_Sheet1.Columns.Get(3).CellType = TextCellType5
        Me.sprRegister_Sheet1.Columns.Get(3).Label = "Period From"
        Me.sprRegister_Sheet1.Columns.Get(3).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(3).Width = 79.0!
        Me.sprRegister_Sheet1.Columns.Get(4).CellType = TextCellType6
        Me.sprRegister_Sheet1.Columns.Get(4).Label = "Period To"
        Me.sprRegister_Sheet1.Columns.Get(4).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(4).Width = 83.0!
        Me.sprRegister_Sheet1.Columns.Get(5).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(5).AllowAutoSort = True
        Me.sprRegister_Sheet1.Columns.Get(5).CellType = TextCellType7
        Me.sprRegister_Sheet1.Columns.Get(5).Label = "Employee Name"
        Me.sprRegister_Sheet1.Columns.Get(5).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(5).Width = 180.0!
        Me.sprRegister_Sheet1.Columns.Get(6).AllowAutoFilter = True
        Me.sprRegister_Sheet1.Columns.Get(6).AllowAutoSort = True
        TextCellType8.MaxLength = 50
        Me.sprRegister_Sheet1.Columns.Get(6).CellType = TextCellType8
        Me.sprRegister_Sheet1.Columns.Get(6).Label = "PAN"
        Me.sprRegister_Sheet1.Columns.Get(6).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(6).Width = 86.0!
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 1.0E+10R
        NumberCellType5.MinimumValue = 0R
        Me.sprRegister_Sheet1.Columns.Get(7).CellType = NumberCellType5
        Me.sprRegister_Sheet1.Columns.Get(7).Label = "Total Income"
        Me.sprRegister_Sheet1.Columns.Get(7).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(7).Width = 107.0!
        NumberCellType6.DecimalPlaces = 2
        NumberCellType6.MaximumValue = 999999999999.99R
        NumberCellType6.MinimumValue = 0R
        Me.sprRegister_Sheet1.Columns.Get(8).CellType = NumberCellType6
        Me.sprRegister_Sheet1.Columns.Get(8).Label = "Tax Payable"
        Me.sprRegister_Sheet1.Columns.Get(8).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(8).Width = 120.0!
        NumberCellType7.DecimalPlaces = 2
        NumberCellType7.MaximumValue = 999999999999.99R
        NumberCellType7.MinimumValue = 0R
        Me.sprRegister_Sheet1.Columns.Get(9).CellType = NumberCellType7
        Me.sprRegister_Sheet1.Columns.Get(9).Label = "Tax Deducted in Respect of Employee"
        Me.sprRegister_Sheet1.Columns.Get(9).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(9).Width = 136.0!
        NumberCellType8.DecimalPlaces = 2
        NumberCellType8.MaximumValue = 999999999999.99R
        NumberCellType8.MinimumValue = 0R
        Me.sprRegister_Sheet1.Columns.Get(10).CellType = NumberCellType8
        Me.sprRegister_Sheet1.Columns.Get(10).Label = "Tax Deposited in Respect of Employee"
        Me.sprRegister_Sheet1.Columns.Get(10).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(10).Width = 134.0!
        NumberCellType9.DecimalPlaces = 0
        NumberCellType9.MaximumValue = 1.0E+12R
        NumberCellType9.MinimumValue = 0R
        Me.sprRegister_Sheet1.Columns.Get(11).CellType = NumberCellType9
        Me.sprRegister_Sheet1.Columns.Get(11).Label = "Annexure-I No. of Record"
        Me.sprRegister_Sheet1.Columns.Get(11).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(11).Width = 106.0!
        NumberCellType10.DecimalPlaces = 0
        NumberCellType10.MaximumValue = 1.0E+12R
        NumberCellType10.MinimumValue = 0R
        Me.sprRegister_Sheet1.Columns.Get(12).CellType = NumberCellType10
        Me.sprRegister_Sheet1.Columns.Get(12).Label = "Annexure-II No. of Record"
        Me.sprRegister_Sheet1.Columns.Get(12).Locked = True
        Me.sprRegister_Sheet1.Columns.Get(12).Width = 93.0!
        Me.sprRegister_Sheet1.DataAutoCellTypes = False
        Me.sprRegister_Sheet1.DataAutoHeadings = False
        Me.sprRegister_Sheet1.DataAutoSizeColumns = False
        Me.sprRegister_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprRegister_Sheet1.LockBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sprRegister_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprRegister_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprRegister_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprRegister_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprRegister_Sheet1.VisualStyles = FarPoint.Win.VisualStyles.Off
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprRegister_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.tab16)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 138)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1408, 764)
        Me.Panel2.TabIndex = 117
        '
        'frmForm16
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1408, 902)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmForm16"
        Me.Text = "TaxPro e-TDS - Software Form 16"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.frBulkExport.ResumeLayout(False)
        Me.frBulkExport.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tab16.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.sprAnnexureII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAnnexureII_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAnnexureI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprAnnexureI_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.sprOtherIncome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprOtherIncome_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSection10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSection10_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.sprDeduction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprDeduction_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprInvestment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprInvestment_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.sprRegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprRegister_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
