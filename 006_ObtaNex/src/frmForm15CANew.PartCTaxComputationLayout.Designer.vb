Partial Class frmForm15CANew
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Label231.Location = New System.Drawing.Point(1, 2274)
        Label231.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label231.Name = "Label231"
        Label231.Size = New System.Drawing.Size(1299, 19)
        Label231.TabIndex = 839
        Label231.Text = "VERIFICATION"
        '
        'Label230
        '
        Label230.AutoSize = True
        Label230.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label230.Location = New System.Drawing.Point(787, 2196)
        Label230.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label230.Name = "Label230"
        Label230.Size = New System.Drawing.Size(44, 20)
        Label230.TabIndex = 838
        Label230.Text = "Rate"
        '
        'cboCTDSRate
        '
        cboCTDSRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboCTDSRate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        cboCTDSRate.FormattingEnabled = True
        cboCTDSRate.Items.AddRange(New Object() {"AS PER INCOME-TAX ACT", "AS PER DTAA"})
        cboCTDSRate.Location = New System.Drawing.Point(391, 2193)
        cboCTDSRate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        cboCTDSRate.Name = "cboCTDSRate"
        cboCTDSRate.Size = New System.Drawing.Size(339, 25)
        cboCTDSRate.TabIndex = 828
        '
        'mskCTDSDate
        '
        mskCTDSDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        mskCTDSDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        mskCTDSDate.Location = New System.Drawing.Point(907, 2251)
        mskCTDSDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        mskCTDSDate.Mask = "##/##/####"
        mskCTDSDate.Name = "mskCTDSDate"
        mskCTDSDate.Size = New System.Drawing.Size(171, 25)
        mskCTDSDate.TabIndex = 831
        '
        'Label329
        '
        Label329.AutoSize = True
        Label329.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label329.Location = New System.Drawing.Point(5, 2167)
        Label329.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label329.Name = "Label329"
        Label329.Size = New System.Drawing.Size(151, 20)
        Label329.TabIndex = 833
        Label329.Text = "11. Amount of TDS"
        '
        'Label335
        '
        Label335.AutoSize = True
        Label335.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label335.Location = New System.Drawing.Point(5, 2254)
        Label335.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label335.Name = "Label335"
        Label335.Size = New System.Drawing.Size(338, 20)
        Label335.TabIndex = 837
        Label335.Text = "14. Date of deduction of tax at source, if any"
        '
        'Label330
        '
        Label330.AutoSize = True
        Label330.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label330.Location = New System.Drawing.Point(387, 2169)
        Label330.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label330.Name = "Label330"
        Label330.Size = New System.Drawing.Size(151, 20)
        Label330.TabIndex = 832
        Label330.Text = " foreign currency  *"
        '
        'txtCActualTDS
        '
        txtCActualTDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCActualTDS.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        txtCActualTDS.Location = New System.Drawing.Point(907, 2224)
        txtCActualTDS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCActualTDS.Name = "txtCActualTDS"
        txtCActualTDS.Size = New System.Drawing.Size(326, 25)
        txtCActualTDS.TabIndex = 830
        txtCActualTDS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCTDSForeign
        '
        txtCTDSForeign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCTDSForeign.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        txtCTDSForeign.Location = New System.Drawing.Point(551, 2165)
        txtCTDSForeign.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCTDSForeign.Name = "txtCTDSForeign"
        txtCTDSForeign.Size = New System.Drawing.Size(179, 25)
        txtCTDSForeign.TabIndex = 826
        txtCTDSForeign.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label334
        '
        Label334.AutoSize = True
        Label334.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label334.Location = New System.Drawing.Point(5, 2226)
        Label334.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label334.Name = "Label334"
        Label334.Size = New System.Drawing.Size(478, 20)
        Label334.TabIndex = 836
        Label334.Text = "13. Actual amount of remittance after TDS   In foreign currency"
        '
        'Label328
        '
        Label328.AutoSize = True
        Label328.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label328.Location = New System.Drawing.Point(787, 2169)
        Label328.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label328.Name = "Label328"
        Label328.Size = New System.Drawing.Size(112, 20)
        Label328.TabIndex = 834
        Label328.Text = "In Indian Rs. *"
        '
        'txtCRate
        '
        txtCRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCRate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        txtCRate.Location = New System.Drawing.Point(907, 2193)
        txtCRate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCRate.Name = "txtCRate"
        txtCRate.Size = New System.Drawing.Size(326, 25)
        txtCRate.TabIndex = 829
        txtCRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label331
        '
        Label331.AutoSize = True
        Label331.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label331.Location = New System.Drawing.Point(5, 2197)
        Label331.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label331.Name = "Label331"
        Label331.Size = New System.Drawing.Size(140, 20)
        Label331.TabIndex = 835
        Label331.Text = "12. Rate of TDS *"
        '
        'txtCTDSINR
        '
        txtCTDSINR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCTDSINR.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        txtCTDSINR.Location = New System.Drawing.Point(907, 2165)
        txtCTDSINR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCTDSINR.Name = "txtCTDSINR"
        txtCTDSINR.Size = New System.Drawing.Size(326, 25)
        txtCTDSINR.TabIndex = 827
        txtCTDSINR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label229
        '
        Label229.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Label229.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label229.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label229.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label229.Location = New System.Drawing.Point(1, 2144)
        Label229.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label229.Name = "Label229"
        Label229.Size = New System.Drawing.Size(1299, 19)
        Label229.TabIndex = 825
        Label229.Text = "TDS"
        '
        'txtCOSReason
        '
        txtCOSReason.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCOSReason.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        txtCOSReason.Location = New System.Drawing.Point(907, 2117)
        txtCOSReason.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCOSReason.Name = "txtCOSReason"
        txtCOSReason.Size = New System.Drawing.Size(326, 24)
        txtCOSReason.TabIndex = 819
        '
        'Label224
        '
        Label224.AutoSize = True
        Label224.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label224.Location = New System.Drawing.Point(56, 2092)
        Label224.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label224.Name = "Label224"
        Label224.Size = New System.Drawing.Size(706, 20)
        Label224.TabIndex = 824
        Label224.Text = "(c) If yes, rate of TDS required to be deducted in terms of such article of the ap" &
    "plicable DTAA"
        '
        'Label225
        '
        Label225.AutoSize = True
        Label225.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label225.Location = New System.Drawing.Point(56, 2119)
        Label225.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label225.Name = "Label225"
        Label225.Size = New System.Drawing.Size(638, 20)
        Label225.TabIndex = 823
        Label225.Text = "(d) if not, the please furnish brief reasons thereof specifying relevant article o" &
    "f DTAA"
        '
        'cboCTaxable
        '
        cboCTaxable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboCTaxable.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        cboCTaxable.FormattingEnabled = True
        cboCTaxable.Items.AddRange(New Object() {"Yes", "No"})
        cboCTaxable.Location = New System.Drawing.Point(907, 2059)
        cboCTaxable.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        cboCTaxable.Name = "cboCTaxable"
        cboCTaxable.Size = New System.Drawing.Size(171, 25)
        cboCTaxable.TabIndex = 817
        '
        'txtCOSRate
        '
        txtCOSRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCOSRate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        txtCOSRate.Location = New System.Drawing.Point(907, 2090)
        txtCOSRate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCOSRate.Name = "txtCOSRate"
        txtCOSRate.Size = New System.Drawing.Size(326, 25)
        txtCOSRate.TabIndex = 818
        txtCOSRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label226
        '
        Label226.AutoSize = True
        Label226.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label226.Location = New System.Drawing.Point(56, 2063)
        Label226.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label226.Name = "Label226"
        Label226.Size = New System.Drawing.Size(316, 20)
        Label226.TabIndex = 821
        Label226.Text = "(b) Whether taxable in India as per DTAA"
        '
        'Label227
        '
        Label227.AutoSize = True
        Label227.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label227.Location = New System.Drawing.Point(56, 2033)
        Label227.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label227.Name = "Label227"
        Label227.Size = New System.Drawing.Size(304, 20)
        Label227.TabIndex = 822
        Label227.Text = "(a) Please specific nature of remittance"
        '
        'txtCOSNature
        '
        txtCOSNature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCOSNature.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        txtCOSNature.Location = New System.Drawing.Point(907, 2031)
        txtCOSNature.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCOSNature.Name = "txtCOSNature"
        txtCOSNature.Size = New System.Drawing.Size(326, 25)
        txtCOSNature.TabIndex = 816
        '
        'cboCOS
        '
        cboCOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboCOS.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        cboCOS.FormattingEnabled = True
        cboCOS.Items.AddRange(New Object() {"Yes", "No"})
        cboCOS.Location = New System.Drawing.Point(907, 2000)
        cboCOS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        cboCOS.Name = "cboCOS"
        cboCOS.Size = New System.Drawing.Size(171, 25)
        cboCOS.TabIndex = 815
        '
        'Label228
        '
        Label228.AutoSize = True
        Label228.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label228.Location = New System.Drawing.Point(29, 2004)
        Label228.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label228.Name = "Label228"
        Label228.Size = New System.Drawing.Size(642, 20)
        Label228.TabIndex = 820
        Label228.Text = "D. In case of other remittance not covered by sub-items A, B and C *. please indi" &
    "cate"
        '
        'txtCCGBasis
        '
        txtCCGBasis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCCGBasis.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        txtCCGBasis.Location = New System.Drawing.Point(905, 1973)
        txtCCGBasis.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCCGBasis.Name = "txtCCGBasis"
        txtCCGBasis.Size = New System.Drawing.Size(326, 25)
        txtCCGBasis.TabIndex = 810
        '
        'Label218
        '
        Label218.AutoSize = True
        Label218.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label218.Location = New System.Drawing.Point(55, 1975)
        Label218.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label218.Name = "Label218"
        Label218.Size = New System.Drawing.Size(290, 20)
        Label218.TabIndex = 814
        Label218.Text = "(c) basis of arriving at taxable income"
        '
        'txtCSTCG
        '
        txtCSTCG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCSTCG.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCSTCG.Location = New System.Drawing.Point(905, 1945)
        txtCSTCG.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCSTCG.Name = "txtCSTCG"
        txtCSTCG.Size = New System.Drawing.Size(326, 25)
        txtCSTCG.TabIndex = 809
        txtCSTCG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label221
        '
        Label221.AutoSize = True
        Label221.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label221.Location = New System.Drawing.Point(55, 1919)
        Label221.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label221.Name = "Label221"
        Label221.Size = New System.Drawing.Size(294, 20)
        Label221.TabIndex = 813
        Label221.Text = "(a) amount of long term capital gains *"
        '
        'Label222
        '
        Label222.AutoSize = True
        Label222.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label222.Location = New System.Drawing.Point(55, 1947)
        Label222.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label222.Name = "Label222"
        Label222.Size = New System.Drawing.Size(302, 20)
        Label222.TabIndex = 812
        Label222.Text = "(b) amount of short-term capital gains *"
        '
        'txtCLTCG
        '
        txtCLTCG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCLTCG.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCLTCG.Location = New System.Drawing.Point(905, 1916)
        txtCLTCG.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCLTCG.Name = "txtCLTCG"
        txtCLTCG.Size = New System.Drawing.Size(326, 25)
        txtCLTCG.TabIndex = 808
        txtCLTCG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboCCG
        '
        cboCCG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboCCG.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboCCG.FormattingEnabled = True
        cboCCG.Items.AddRange(New Object() {"Yes", "No"})
        cboCCG.Location = New System.Drawing.Point(905, 1884)
        cboCCG.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        cboCCG.Name = "cboCCG"
        cboCCG.Size = New System.Drawing.Size(171, 25)
        cboCCG.TabIndex = 807
        '
        'Label223
        '
        Label223.AutoSize = True
        Label223.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label223.Location = New System.Drawing.Point(28, 1888)
        Label223.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label223.Name = "Label223"
        Label223.Size = New System.Drawing.Size(562, 20)
        Label223.TabIndex = 811
        Label223.Text = "C. In case the remittance is on account of capital gains, please indicate:- *"
        '
        'txtCBPBasis
        '
        txtCBPBasis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCBPBasis.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCBPBasis.Location = New System.Drawing.Point(905, 1854)
        txtCBPBasis.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCBPBasis.Name = "txtCBPBasis"
        txtCBPBasis.Size = New System.Drawing.Size(326, 25)
        txtCBPBasis.TabIndex = 803
        '
        'Label219
        '
        Label219.AutoSize = True
        Label219.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label219.Location = New System.Drawing.Point(57, 1829)
        Label219.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label219.Name = "Label219"
        Label219.Size = New System.Drawing.Size(354, 20)
        Label219.TabIndex = 806
        Label219.Text = "(a) The amount of income liable to tax in India "
        Label219.Visible = False
        '
        'Label220
        '
        Label220.AutoSize = True
        Label220.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label220.Location = New System.Drawing.Point(57, 1856)
        Label220.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label220.Name = "Label220"
        Label220.Size = New System.Drawing.Size(414, 20)
        Label220.TabIndex = 805
        Label220.Text = "(b) The basis of arriving at the rate of deduction of tax."
        '
        'txtCBPIncome
        '
        txtCBPIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCBPIncome.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCBPIncome.Location = New System.Drawing.Point(905, 1826)
        txtCBPIncome.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCBPIncome.Name = "txtCBPIncome"
        txtCBPIncome.Size = New System.Drawing.Size(326, 25)
        txtCBPIncome.TabIndex = 802
        txtCBPIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        txtCBPIncome.Visible = False
        '
        'cboCBP
        '
        cboCBP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboCBP.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboCBP.FormattingEnabled = True
        cboCBP.Items.AddRange(New Object() {"Yes", "No"})
        cboCBP.Location = New System.Drawing.Point(905, 1796)
        cboCBP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        cboCBP.Name = "cboCBP"
        cboCBP.Size = New System.Drawing.Size(169, 25)
        cboCBP.TabIndex = 800
        '
        'Label217
        '
        Label217.AutoSize = True
        Label217.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label217.Location = New System.Drawing.Point(29, 1799)
        Label217.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label217.Name = "Label217"
        Label217.Size = New System.Drawing.Size(583, 20)
        Label217.TabIndex = 801
        Label217.Text = "B. In case the remittance is on account of business income, please indicate *"
        '
        'txtCRoyaltyTDSRate
        '
        txtCRoyaltyTDSRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCRoyaltyTDSRate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCRoyaltyTDSRate.Location = New System.Drawing.Point(905, 1769)
        txtCRoyaltyTDSRate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCRoyaltyTDSRate.Name = "txtCRoyaltyTDSRate"
        txtCRoyaltyTDSRate.Size = New System.Drawing.Size(170, 25)
        txtCRoyaltyTDSRate.TabIndex = 796
        txtCRoyaltyTDSRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label214
        '
        Label214.AutoSize = True
        Label214.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label214.Location = New System.Drawing.Point(63, 1771)
        Label214.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label214.Name = "Label214"
        Label214.Size = New System.Drawing.Size(809, 20)
        Label214.TabIndex = 799
        Label214.Text = "(b) Rate of TDS required to be deducted in terms of such article of the applicabl" &
    "e DTAA. As per DTAA(%) *"
        '
        'txtCRoyaltyArtical
        '
        txtCRoyaltyArtical.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCRoyaltyArtical.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCRoyaltyArtical.Location = New System.Drawing.Point(905, 1742)
        txtCRoyaltyArtical.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCRoyaltyArtical.Name = "txtCRoyaltyArtical"
        txtCRoyaltyArtical.Size = New System.Drawing.Size(359, 25)
        txtCRoyaltyArtical.TabIndex = 795
        '
        'Label215
        '
        Label215.AutoSize = True
        Label215.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label215.Location = New System.Drawing.Point(63, 1744)
        Label215.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label215.Name = "Label215"
        Label215.Size = New System.Drawing.Size(152, 20)
        Label215.TabIndex = 798
        Label215.Text = "(a) Article of DTAA"
        '
        'cboTechServices
        '
        cboTechServices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboTechServices.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboTechServices.FormattingEnabled = True
        cboTechServices.Items.AddRange(New Object() {"Yes", "No"})
        cboTechServices.Location = New System.Drawing.Point(905, 1711)
        cboTechServices.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        cboTechServices.Name = "cboTechServices"
        cboTechServices.Size = New System.Drawing.Size(169, 25)
        cboTechServices.TabIndex = 794
        '
        'Label216
        '
        Label216.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label216.Location = New System.Drawing.Point(29, 1703)
        Label216.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label216.Name = "Label216"
        Label216.Size = New System.Drawing.Size(813, 42)
        Label216.TabIndex = 797
        Label216.Text = "A. If the remittance is for royalties, fee for technical services, interest, divid" &
    "end, etc.(not connected with permanent establishment) please indicate:- *"
        '
        'txtCDTAATAx
        '
        txtCDTAATAx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCDTAATAx.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCDTAATAx.Location = New System.Drawing.Point(905, 1676)
        txtCDTAATAx.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCDTAATAx.Name = "txtCDTAATAx"
        txtCDTAATAx.Size = New System.Drawing.Size(359, 25)
        txtCDTAATAx.TabIndex = 787
        txtCDTAATAx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label203
        '
        Label203.AutoSize = True
        Label203.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label203.Location = New System.Drawing.Point(24, 1679)
        Label203.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label203.Name = "Label203"
        Label203.Size = New System.Drawing.Size(334, 20)
        Label203.TabIndex = 793
        Label203.Text = "(v) tax liability as per DTAA (In Indian Rs.) *"
        '
        'txtCTaxableIncomeDTAA
        '
        txtCTaxableIncomeDTAA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCTaxableIncomeDTAA.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCTaxableIncomeDTAA.Location = New System.Drawing.Point(905, 1649)
        txtCTaxableIncomeDTAA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCTaxableIncomeDTAA.Name = "txtCTaxableIncomeDTAA"
        txtCTaxableIncomeDTAA.Size = New System.Drawing.Size(359, 25)
        txtCTaxableIncomeDTAA.TabIndex = 786
        txtCTaxableIncomeDTAA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label204
        '
        Label204.AutoSize = True
        Label204.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label204.Location = New System.Drawing.Point(24, 1652)
        Label204.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label204.Name = "Label204"
        Label204.Size = New System.Drawing.Size(367, 20)
        Label204.TabIndex = 792
        Label204.Text = "(iv) taxable income as per DTAA(In Indian Rs.) *"
        '
        'txtCDTAAArtical
        '
        txtCDTAAArtical.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCDTAAArtical.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCDTAAArtical.Location = New System.Drawing.Point(905, 1622)
        txtCDTAAArtical.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCDTAAArtical.Name = "txtCDTAAArtical"
        txtCDTAAArtical.Size = New System.Drawing.Size(359, 25)
        txtCDTAAArtical.TabIndex = 785
        '
        'Label210
        '
        Label210.AutoSize = True
        Label210.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label210.Location = New System.Drawing.Point(24, 1625)
        Label210.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label210.Name = "Label210"
        Label210.Size = New System.Drawing.Size(329, 20)
        Label210.TabIndex = 791
        Label210.Text = "(iii) please specify relevant article of DTAA"
        '
        'txtCRelDTAA
        '
        txtCRelDTAA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCRelDTAA.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCRelDTAA.Location = New System.Drawing.Point(905, 1595)
        txtCRelDTAA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCRelDTAA.Name = "txtCRelDTAA"
        txtCRelDTAA.Size = New System.Drawing.Size(359, 25)
        txtCRelDTAA.TabIndex = 784
        '
        'Label211
        '
        Label211.AutoSize = True
        Label211.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label211.Location = New System.Drawing.Point(12, 1546)
        Label211.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label211.Name = "Label211"
        Label211.Size = New System.Drawing.Size(307, 20)
        Label211.TabIndex = 788
        Label211.Text = "10. If any relief is claimed under DTAA -"
        '
        'Label212
        '
        Label212.AutoSize = True
        Label212.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label212.Location = New System.Drawing.Point(24, 1598)
        Label212.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label212.Name = "Label212"
        Label212.Size = New System.Drawing.Size(255, 20)
        Label212.TabIndex = 790
        Label212.Text = "(ii) please specify relevant DTAA"
        '
        'Label213
        '
        Label213.AutoSize = True
        Label213.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label213.Location = New System.Drawing.Point(24, 1573)
        Label213.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label213.Name = "Label213"
        Label213.Size = New System.Drawing.Size(608, 20)
        Label213.TabIndex = 789
        Label213.Text = "(i) whether tax residency certificate is obtained from the recipient of remittanc" &
    "e *"
        '
        'cboCResCertificate
        '
        cboCResCertificate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboCResCertificate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboCResCertificate.FormattingEnabled = True
        cboCResCertificate.Items.AddRange(New Object() {"Yes", "No"})
        cboCResCertificate.Location = New System.Drawing.Point(905, 1564)
        cboCResCertificate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        cboCResCertificate.Name = "cboCResCertificate"
        cboCResCertificate.Size = New System.Drawing.Size(169, 25)
        cboCResCertificate.TabIndex = 783
        '
        'Label202
        '
        Label202.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Label202.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label202.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label202.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label202.Location = New System.Drawing.Point(1, 1520)
        Label202.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label202.Name = "Label202"
        Label202.Size = New System.Drawing.Size(1299, 19)
        Label202.TabIndex = 782
        Label202.Text = "DTAA"
        '
        'Label205
        '
        Label205.AutoSize = True
        Label205.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label205.Location = New System.Drawing.Point(12, 1392)
        Label205.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label205.Name = "Label205"
        Label205.Size = New System.Drawing.Size(628, 20)
        Label205.TabIndex = 777
        Label205.Text = "9. Taxability under the provisions of the Income-tax Act (without considering DTA" &
    "A)"
        '
        'Label206
        '
        Label206.AutoSize = True
        Label206.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label206.Location = New System.Drawing.Point(23, 1417)
        Label206.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label206.Name = "Label206"
        Label206.Size = New System.Drawing.Size(547, 20)
        Label206.TabIndex = 778
        Label206.Text = "(a) the relevant section of the Act under which the remittance is covered"
        '
        'txtCITSec
        '
        txtCITSec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCITSec.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCITSec.Location = New System.Drawing.Point(904, 1410)
        txtCITSec.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCITSec.Name = "txtCITSec"
        txtCITSec.Size = New System.Drawing.Size(361, 25)
        txtCITSec.TabIndex = 773
        '
        'Label207
        '
        Label207.AutoSize = True
        Label207.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label207.Location = New System.Drawing.Point(23, 1440)
        Label207.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label207.Name = "Label207"
        Label207.Size = New System.Drawing.Size(340, 20)
        Label207.TabIndex = 779
        Label207.Text = "(b) the amount of income chargeable to tax *"
        '
        'txtCAmtChargeableToTax
        '
        txtCAmtChargeableToTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCAmtChargeableToTax.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCAmtChargeableToTax.Location = New System.Drawing.Point(904, 1438)
        txtCAmtChargeableToTax.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCAmtChargeableToTax.Name = "txtCAmtChargeableToTax"
        txtCAmtChargeableToTax.Size = New System.Drawing.Size(361, 25)
        txtCAmtChargeableToTax.TabIndex = 774
        txtCAmtChargeableToTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label208
        '
        Label208.AutoSize = True
        Label208.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label208.Location = New System.Drawing.Point(23, 1467)
        Label208.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label208.Name = "Label208"
        Label208.Size = New System.Drawing.Size(152, 20)
        Label208.TabIndex = 780
        Label208.Text = "(c) the tax liability *"
        '
        'txtCTaxLiability
        '
        txtCTaxLiability.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCTaxLiability.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCTaxLiability.Location = New System.Drawing.Point(904, 1465)
        txtCTaxLiability.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCTaxLiability.Name = "txtCTaxLiability"
        txtCTaxLiability.Size = New System.Drawing.Size(361, 25)
        txtCTaxLiability.TabIndex = 775
        txtCTaxLiability.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label209
        '
        Label209.AutoSize = True
        Label209.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label209.Location = New System.Drawing.Point(23, 1494)
        Label209.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label209.Name = "Label209"
        Label209.Size = New System.Drawing.Size(418, 20)
        Label209.TabIndex = 781
        Label209.Text = "(d) basis of determining taxable income and tax liability"
        '
        'txtCBasis
        '
        txtCBasis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCBasis.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCBasis.Location = New System.Drawing.Point(904, 1492)
        txtCBasis.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCBasis.Name = "txtCBasis"
        txtCBasis.Size = New System.Drawing.Size(361, 25)
        txtCBasis.TabIndex = 776
        '
        'Label201
        '
        Label201.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Label201.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label201.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label201.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label201.Location = New System.Drawing.Point(1, 1370)
        Label201.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label201.Name = "Label201"
        Label201.Size = New System.Drawing.Size(1299, 19)
        Label201.TabIndex = 770
        Label201.Text = "I.T.AC T "
        '
        'Label200
        '
        Label200.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Label200.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label200.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label200.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label200.Location = New System.Drawing.Point(0, 1050)
        Label200.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label200.Name = "Label200"
        Label200.Size = New System.Drawing.Size(1299, 19)
        Label200.TabIndex = 769
        Label200.Text = "REMITTANCE"
        '
        'Label199
        '
        Label199.AutoSize = True
        Label199.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label199.Location = New System.Drawing.Point(13, 1343)
        Label199.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label199.Name = "Label199"
        Label199.Size = New System.Drawing.Size(635, 20)
        Label199.TabIndex = 768
        Label199.Text = "8. In case the remittance is net of taxes, whether tax payable has been grossed up" &
    "? "
        '
        'cboCRemittanceGrossUp
        '
        cboCRemittanceGrossUp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboCRemittanceGrossUp.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cboCRemittanceGrossUp.FormattingEnabled = True
        cboCRemittanceGrossUp.Items.AddRange(New Object() {"Yes", "No"})
        cboCRemittanceGrossUp.Location = New System.Drawing.Point(904, 1340)
        cboCRemittanceGrossUp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        cboCRemittanceGrossUp.Name = "cboCRemittanceGrossUp"
        cboCRemittanceGrossUp.Size = New System.Drawing.Size(169, 25)
        cboCRemittanceGrossUp.TabIndex = 767
        '
        'cboCRemittanceRBICode
        '
        cboCRemittanceRBICode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboCRemittanceRBICode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        cboCRemittanceRBICode.FormattingEnabled = True
        cboCRemittanceRBICode.Location = New System.Drawing.Point(403, 1311)
        cboCRemittanceRBICode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        cboCRemittanceRBICode.Name = "cboCRemittanceRBICode"
        cboCRemittanceRBICode.Size = New System.Drawing.Size(861, 25)
        cboCRemittanceRBICode.TabIndex = 761
        '
        'Label194
        '
        Label194.AutoSize = True
        Label194.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label194.Location = New System.Drawing.Point(32, 1314)
        Label194.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label194.Name = "Label194"
        Label194.Size = New System.Drawing.Size(92, 20)
        Label194.TabIndex = 766
        Label194.Text = "RBI Code *"
        '
        'Label195
        '
        Label195.AutoSize = True
        Label195.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label195.Location = New System.Drawing.Point(732, 1282)
        Label195.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label195.Name = "Label195"
        Label195.Size = New System.Drawing.Size(87, 20)
        Label195.TabIndex = 765
        Label195.Text = "Category *"
        '
        'Label196
        '
        Label196.AutoSize = True
        Label196.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label196.Location = New System.Drawing.Point(13, 1282)
        Label196.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label196.Name = "Label196"
        Label196.Size = New System.Drawing.Size(288, 20)
        Label196.TabIndex = 764
        Label196.Text = "7. Relevant purpose code as per RBI "
        '
        'txtCOtherNatureOfRemittance
        '
        txtCOtherNatureOfRemittance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCOtherNatureOfRemittance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCOtherNatureOfRemittance.Location = New System.Drawing.Point(903, 1249)
        txtCOtherNatureOfRemittance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCOtherNatureOfRemittance.Name = "txtCOtherNatureOfRemittance"
        txtCOtherNatureOfRemittance.ReadOnly = True
        txtCOtherNatureOfRemittance.Size = New System.Drawing.Size(362, 25)
        txtCOtherNatureOfRemittance.TabIndex = 759
        '
        'cboCNatureOfRemittanceCode
        '
        cboCNatureOfRemittanceCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboCNatureOfRemittanceCode.DropDownWidth = 500
        cboCNatureOfRemittanceCode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        cboCNatureOfRemittanceCode.FormattingEnabled = True
        cboCNatureOfRemittanceCode.Items.AddRange(New Object() {"Capital Account|RB-0.1", "Foreign Direct Investments|RB-0.2", "Foreign Portfolio Investment|RB-0.3", "External Commercial Borrowings|RB-0.4", "Short term Loans|RB-0.5", "Banking Capital|RB-0.6", "Financial Derivatives and Others|RB-0.7", "External Assistance|RB-0.8", "Imports|RB-1.1", "Transport|RB-2.1", "Travel|RB-3.1", "Construction Services|RB-5.1", "Insurance and Pension Services|RB-6.1", "Financial Services|RB-7.1", "Telecommunication, Computer – Information  Services|RB-8.1", "Charges for the use of intellectual property n.i.e|RB-9.1", "Other Business Services|RB-10.1", "Personal, Cultural – Recreational services|RB-11.1", "Govt. not included elsewhere (G.n.i.e.)|RB-12.1", "Secondary Income|RB-13.1", "Primary Income|RB-14.1", "Others|RB-15.1", "Maintenance and repair services n.i.e|RB-16.1", "Manufacturing services (goods for processing)|RB-17.1"})
        cboCNatureOfRemittanceCode.Location = New System.Drawing.Point(903, 1279)
        cboCNatureOfRemittanceCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        cboCNatureOfRemittanceCode.Name = "cboCNatureOfRemittanceCode"
        cboCNatureOfRemittanceCode.Size = New System.Drawing.Size(361, 25)
        cboCNatureOfRemittanceCode.TabIndex = 760
        '
        'Label197
        '
        Label197.AutoSize = True
        Label197.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label197.Location = New System.Drawing.Point(593, 1252)
        Label197.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label197.Name = "Label197"
        Label197.Size = New System.Drawing.Size(193, 20)
        Label197.TabIndex = 763
        Label197.Text = "On case of Other Nature"
        '
        'cboCNatureOfRemittance
        '
        cboCNatureOfRemittance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboCNatureOfRemittance.DropDownWidth = 600
        cboCNatureOfRemittance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        cboCNatureOfRemittance.FormattingEnabled = True
        cboCNatureOfRemittance.Items.AddRange(New Object() {"ADVERTISEMENT FEE-16.1", "AMC CHARGES-16.2", "ARCHITECTURAL SERVICES-16.3", "BANDWIDTH CHARGES-16.4", "BROKEREAGE CHARGES-16.5", "BUSINESS INCOME OTHER THAN THAT COVERED BY CATEGORIES ABOVE-16.6", "CARGO HANDLING SERVICES INSPECTION and LOGISTICS SERVICES-16.7", "CELLULAR ROAMING CHARGES-16.8", "CHARTER HIRE CHARGES (SHIPPING)-16.9", "CLEARING and FORWARDING CHARGES-16.10", "COMMISSION-16.11", "COMMUNICATION CHARGES-16.12", "CONSULTING SERVICES-16.13", "DESIGNING FEE-16.14", "DIRECTORS FEES-16.15", "DIVIDEND-16.16", "DRILLING-16.17", "ENGINEERING SERVICES-16.18", "EQUIPMENT RENTAL CHARGES-16.19", "FABRICATION SERVICES-16.20", "FEES FOR TECHNICAL SERVICES/ FEES FOR INCLUDED SERVICES-16.21", "FREIGHT CHARGES-16.22", "INCOME FROM IMMOVEABLE PROPERTY-16.23", "INCOME FROM SHIPPING, INLAND WATERWAYS OR AIR TRANSPORT-16.24", "INSTALLATION and COMMISSIONING SERVICES-16.25", "INSURANCE COMMISSIONS-16.26", "INTEREST PAYMENT-16.27", "INVESTMENT INCOME-16.28", "LEASE PAYMENT-16.29", "LICENSING FEE-16.30", "LONG TERM CAPITAL GAINS-16.31", "MEMBERSHIP FEE-16.32", "MOBILESTATION CHARGES-16.33", "PAYMENTS FOR SOFTWARE BUNDLED WITH HARDWARE-16.34", "PAYMENTS TO PROFESSORS, TEACHERS OR RESEARCH SCHOLARS-16.35", "PAYMENTS TO SPORTS PERSON and ARTISTS-16.36", "PAYMENTS TO STUDENTS OR BUSINESS APPRENTICE-16.37", "PENSIONS(OTHER THAN THOSE RELATED TO PAST EMPLOYMENT)-16.38", "PROCESSING CHARGES-16.39", "PROFESSIONAL SERVICES-16.40", "PURCHASE OF SOFTWARE-16.41", "RandD CHARGES-16.42", "REGISTRATION CHARGES-16.43", "REIMBURSEMENT OF EXPENSES-16.44", "REPATRIATION OF SURPLUS FUNDS-16.45", "RETAINERSHIP FEES-16.46", "RETENTION FEES-16.47", "ROYALTY-16.48", "SALES AND MARKETING SERVICES-16.49", "SEISMIC DATA PROCESSING-16.50", "SHORT TERM CAPITAL GAINS-16.51", "SOFTWARE LICENCES-16.52", "SPONSORSHIP FEES-16.53", "SUBSCRIPTION FEES-16.54", "SUPERVISION CHARGES-16.55", "SURVEY FEES-16.56", "TELECASTING SERVICES-16.57", "TENDER FEES-16.58", "TESTING CHARGES-16.59", "TRAINING-16.60", "WARRANTY SERVICES-16.61", "WINNING FROM HORSE RACES-16.62", "WINNING FROM LOTTERIES, CROSSWORD PUZZLES, CARD GAMES AND OTHER GAMES OF ANY SORT-16.63", "CONSULAR RECEIPTS-16.64", "OTHER INCOME / OTHER (NOT IN THE NATURE OF INCOME)-16.99"})
        cboCNatureOfRemittance.Location = New System.Drawing.Point(444, 1252)
        cboCNatureOfRemittance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        cboCNatureOfRemittance.Name = "cboCNatureOfRemittance"
        cboCNatureOfRemittance.Size = New System.Drawing.Size(140, 25)
        cboCNatureOfRemittance.TabIndex = 758
        '
        'Label198
        '
        Label198.AutoSize = True
        Label198.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label198.Location = New System.Drawing.Point(12, 1254)
        Label198.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label198.Name = "Label198"
        Label198.Size = New System.Drawing.Size(410, 20)
        Label198.TabIndex = 762
        Label198.Text = "6. Nature of remittance as per agreement/ document *"
        '
        'txtCRemittanceBSRCode
        '
        txtCRemittanceBSRCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCRemittanceBSRCode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCRemittanceBSRCode.Location = New System.Drawing.Point(403, 1223)
        txtCRemittanceBSRCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        txtCRemittanceBSRCode.Name = "txtCRemittanceBSRCode"
        txtCRemittanceBSRCode.Size = New System.Drawing.Size(183, 25)
        txtCRemittanceBSRCode.TabIndex = 754
        '
        'Label192
        '
        Label192.AutoSize = True
        Label192.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label192.Location = New System.Drawing.Point(13, 1226)
        Label192.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label192.Name = "Label192"
        Label192.Size = New System.Drawing.Size(249, 20)
        Label192.TabIndex = 756
        Label192.Text = "4. BSR Code of the bank branch"
        '
        'mskRemittanceDate
        '
        mskRemittanceDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        mskRemittanceDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mskRemittanceDate.Location = New System.Drawing.Point(903, 1220)
        mskRemittanceDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        mskRemittanceDate.Mask = "##/##/####"
        mskRemittanceDate.Name = "mskRemittanceDate"
        mskRemittanceDate.Size = New System.Drawing.Size(173, 25)
        mskRemittanceDate.TabIndex = 755
        '
        'Label193
        '
        Label193.AutoSize = True
        Label193.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label193.Location = New System.Drawing.Point(595, 1225)
        Label193.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label193.Name = "Label193"
        Label193.Size = New System.Drawing.Size(249, 20)
        Label193.TabIndex = 757
        Label193.Text = "5. Proposed date of remittance *"
        '
        'Label189
        '
        Label189.AutoSize = True
        Label189.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label189.Location = New System.Drawing.Point(596, 1167)
        Label189.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label189.Name = "Label189"
        Label189.Size = New System.Drawing.Size(168, 20)
        Label189.TabIndex = 753
        Label189.Text = "In case of other Bank"
        '
        'cboCRemittanceNameOfBank
        '
        cboCRemittanceNameOfBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboCRemittanceNameOfBank.DropDownWidth = 500
        cboCRemittanceNameOfBank.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        cboCRemittanceNameOfBank.FormattingEnabled = True
        cboCRemittanceNameOfBank.Items.AddRange(New Object() {"Abhyudaya Cooperative Bank", "Abu Dhabi Commercial Bank", "Ahmedabad Mercantile Cooperative Bank", "Akola Janata Commercial Cooperative Bank", "Allahabad Bank", "Almora Urban Co-Operative Bank Ltd", " Andhra Bank", " Andhra Pragathi Grameena Bank", "Apna Sahakari Bank Ltd", "Australia and New Zealand Banking Group Ltd", "Axis Bank", "Bank Internasional Indonesia", "Bank of America", "Bank of Bahrein and Kuwait", "Bank of Baroda", "Bank of Ceylon", "Bank of India", "Bank of Maharashtra", "Bank of Tokyo Mitsubishi Ltd", "Barclays Bank", "Bassein Catholic Co-Op Bank Ltd", "Bharat Cooperative Bank Mumbai Ltd", "Bharatiya Mahila Bank Ltd", "BNP Paribas Bank", "Canara Bank", "Capital Local Area Bank Ltd", "Catholic Syrian Bank", "Central Bank of India", "Chinatrust Commercial Bank", "CITI Bank", "Citizen Credit Cooperative Bank", "City Union Bank Ltd", "Commonwealth Bank of Australia", "Corporation Bank", "Credit Agricole Corporate and Investment Bank", "Credit Suisse AG", "DBS Bank Ltd", "DCB Bank Ltd", "Dena Bank", "Deposit Insurance and Credit Guarantee Corporation", "Deutsche Bank", "Dhanlaxmi Bank Ltd", "DICGC", "Doha Bank QSC", "Dombivli Nagari Sahakari Bank Ltd", "Export Import Bank of India", "Federal Bank Ltd", "Firstrand Bank Ltd", "G P Parsik Bank", "Gurgaon Gramin Bank Ltd", "HDFC Bank Ltd", "HSBX", "HSBC Bank Oman Saog", "ICICI Bank Ltd", "IDBI Ltd", "Indian Bank", "Indian Overseas Bank", "Indusind Bank Ltd", "Industrial and Commercial Bank of China Ltd", "ING Vysya Bank Ltd", "Jalgaon Janata Sahkari Bank Ltd", "Janakalyan Sahkari Bank Ltd", "Janaseva Sahakari Bank (Borivli) Ltd", "Janaseva Sahakari Bank Ltd", "Janata Sahakari Bank Ltd (Pune)", "Jankalyan Sahakari Bank Ltd", "JP Morgan Chase Bank NA", "Kallappanna Awade Ichalkaranji Janata Sahakari Bank Ltd", "Kalupur Commercial Cooperative Bank", "Kapol Cooperative Bank", "Karnataka Bank Ltd", "Karnataka Vikas Grameena Bank", "Karur Vysya Bank", "Kerala Gramin Bank", "Kotak Mahindra Bank", "Laxmi Vilas Bank", "Mahanagar Cooperative Bank Ltd", "Maharashtra State Cooperative Bank", "Mashreq Bank", "Mizuho Corporation Bank Ltd", "Nagar Urban Co-Operative Bank", "Nagpur Nagrik Sahakari Bank Ltd", "National Australia Bank", "New India Cooperative Bank Ltd", "NKGSB Cooperative Bank Ltd", "North Malabar Sahakari Bank Ltd", "Oman International Bank", "Oriental Bank of Commerce", "Pragathi Krishna Gramin Bank", "Prathama Bank", "Prime Co-Operative Bank Ltd", "Punjab and Maharashtra Cooperative Bank Ltd", "Punjab and Sind Bank", "Punjab National Bank", "Rabobank International", "Rajgurunagar Sahakari Bank Ltd", "Rajkot Nagarik Sahakari Bank Ltd", "Ratnakar Bank Ltd", "Reserve Bank of India", "Sahebrao Deshmukh Co-Op. Bank Ltd", "SBER Bank", "Shikshak Sahakari Bank Ltd", "Shinhan Bank", "Shri Chhatrapati Rajarshi Shahu Urban Co-Op Bank Ltd", "Societe Generale", "Solapur Janata Sahkari Bank Ltd", "South Indian Bank", "Standard Chartered Bank", "State Bank of Bikaner and Jaipur", "State Bank of Hyderabad", "State Bank of India", "State Bank of Mauritius Ltd", "State Bank of Mysore", "State Bank of Patiala", "State Bank of Travancore", "Sumitomo Mitsui Banking Corporation", "Sutex Cooperative Bank Ltd", "Syndicate Bank", "Tamil Nadu Mercantile Bank", "The A.P. Mahesh Co-Op Urban Bank Ltd", "The Akola District Central Co-Operative Bank", "The Andhra Pradesh State Coop Bank Ltd", "The Bank of Nova Scotia", "The Cosmos Cooperative Bank Ltd", "The Delhi State Cooperative Bank Ltd", "The Gadchiroli District Central Cooperative Bank Ltd", "The Greater Bombay Co-operative Bank Ltd", "The Gujarat Peoples Co-Op Bank", "The Jalgaon Peoples Co-Op Bank", "The Jammu and Kashmir Bank", "The Kalyan Janata Sahakari Bank Ltd", "The Kangra Central Cooperative Bank Ltd", "The Kangra Cooperative Bank Ltd", "The Karad Urban Co-op Bank Ltd", "The Karnataka State Apex Cooperative Bank Ltd", "The Kurmanchal Nagar Sahkari Bank Ltd", "The Mehsana Urban Cooperative Bank Ltd", "The Mumbai District Central Co-Op Bank Ltd", "The Muncipal Co Operative Bank Ltd, Mumbai", "The Nainital Bank Ltd", "The Nasik Merchants Co-Op Bank Ltd", "The Rajasthan State Cooperative Bank Ltd", "The Royal Bank of Scotland N.V.", "The Saraswat Cooperative Bank Ltd", "The Seva Vikas Co-Operative Bank Ltd", "The Shamrao Vithal Cooperative Bank Ltd", "The Surat District Co Operative Bank Ltd", "The Surat Peoples Co-Op Bank Ltd", "The Tamilnadu State Apex Cooperative Bank", "The Thane Bharat Sahakari Bank Ltd", "The Thane District Central Co-Op Bank Ltd", "The Varachha Co-Op. Bank Ltd", "The Vishweshwar Sahakari Bank Ltd", "The West Bengal State Cooperative Bank Ltd", "The Zeroastrian Cooperative Bank Limited", "TJSB Sahakari Bank Ltd", "Tumkur Grain Merchant Cooperative Bank Ltd", "UCO Bank", "Union Bank of India", "United Bank of India", "United Overseas Bank", "Vasai Vikas Sahakari Bank Ltd", "Vijaya Bank", "Westpac Banking Corporation", "Woori Bank", "Yes Bank Ltd", "Zila Sahkari Bank Ltd Ghaziabad", "The HASTI Co-Operative Bank Ltd", "Bandhan Bank Limited", "IDFC Bank Limited", "Industrial Bank of Korea", "National Bank of Abu Dhabi PJSC", "Surat National Cooperative Bank Limited", "Other Bank"})
        cboCRemittanceNameOfBank.Location = New System.Drawing.Point(224, 1167)
        cboCRemittanceNameOfBank.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        cboCRemittanceNameOfBank.Name = "cboCRemittanceNameOfBank"
        cboCRemittanceNameOfBank.Size = New System.Drawing.Size(361, 25)
        cboCRemittanceNameOfBank.TabIndex = 748
        '
        'Label190
        '
        Label190.AutoSize = True
        Label190.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label190.Location = New System.Drawing.Point(13, 1168)
        Label190.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label190.Name = "Label190"
        Label190.Size = New System.Drawing.Size(169, 20)
        Label190.TabIndex = 751
        Label190.Text = "3. Name of the bank *"
        '
        'txtCRemittanceOtherBank
        '
        txtCRemittanceOtherBank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCRemittanceOtherBank.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCRemittanceOtherBank.Location = New System.Drawing.Point(903, 1167)
    End Sub

End Class
