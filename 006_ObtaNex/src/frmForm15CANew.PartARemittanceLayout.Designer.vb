Partial Class frmForm15CANew
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm15CANew))
        Me.TabPage1.Controls.Add(Me.txtAOtherBank)
        Me.TabPage1.Controls.Add(Me.cboANameofBank)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.txtAAggrAntOfRemittanceMade)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.txtAAmtPayableBeforeTDS)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.txtARemittanceMadeCountryOther)
        Me.TabPage1.Controls.Add(Me.Label279)
        Me.TabPage1.Controls.Add(Me.Label278)
        Me.TabPage1.Controls.Add(Me.txtARecipientEmail)
        Me.TabPage1.Controls.Add(Me.Label258)
        Me.TabPage1.Controls.Add(Me.cboARemittanceMadeCountry)
        Me.TabPage1.Controls.Add(Me.Label259)
        Me.TabPage1.Controls.Add(Me.txtARecipientPhone)
        Me.TabPage1.Controls.Add(Me.Label260)
        Me.TabPage1.Controls.Add(Me.cboARecipientCountry)
        Me.TabPage1.Controls.Add(Me.Label261)
        Me.TabPage1.Controls.Add(Me.txtARecipientCity)
        Me.TabPage1.Controls.Add(Me.Label262)
        Me.TabPage1.Controls.Add(Me.Label263)
        Me.TabPage1.Controls.Add(Me.txtRecipientRoad)
        Me.TabPage1.Controls.Add(Me.txtARecipientArea)
        Me.TabPage1.Controls.Add(Me.cboARecipientState)
        Me.TabPage1.Controls.Add(Me.Label264)
        Me.TabPage1.Controls.Add(Me.txtARecipientPremises)
        Me.TabPage1.Controls.Add(Me.Label265)
        Me.TabPage1.Controls.Add(Me.txtARecipientZipcode)
        Me.TabPage1.Controls.Add(Me.txtARecipientFlat)
        Me.TabPage1.Controls.Add(Me.Label266)
        Me.TabPage1.Controls.Add(Me.txtARecipientPAN)
        Me.TabPage1.Controls.Add(Me.Label267)
        Me.TabPage1.Controls.Add(Me.Label268)
        Me.TabPage1.Controls.Add(Me.txtARecipentName)
        Me.TabPage1.Controls.Add(Me.Label269)
        Me.TabPage1.Controls.Add(Me.cboAResStatus)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.cmdFillA1)
        Me.TabPage1.Controls.Add(Me.cboACountry)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.txtACity)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.txtARoad)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.txtAArea)
        Me.TabPage1.Controls.Add(Me.cboAState)
        Me.TabPage1.Controls.Add(Me.txtAEmail)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.txtATan)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.txtAPhone)
        Me.TabPage1.Controls.Add(Me.txtAName)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txtAPin)
        Me.TabPage1.Controls.Add(Me.txtAFlat)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.txtARemitterName)
        Me.TabPage1.Controls.Add(Me.txtAPan)
        Me.TabPage1.Controls.Add(Me.cboARemitterStatus)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 28)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(1304, 627)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Part-A"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnFillA2
        '
        Me.btnFillA2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillA2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillA2.Location = New System.Drawing.Point(287, 267)
        Me.btnFillA2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnFillA2.Name = "btnFillA2"
        Me.btnFillA2.Size = New System.Drawing.Size(265, 30)
        Me.btnFillA2.TabIndex = 737
        Me.btnFillA2.Text = "Fill From Assessee Index"
        Me.btnFillA2.UseVisualStyleBackColor = True
        '
        'mskAVerDate
        '
        Me.mskAVerDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAVerDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAVerDate.Location = New System.Drawing.Point(873, 994)
        Me.mskAVerDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskAVerDate.Mask = "##/##/####"
        Me.mskAVerDate.Name = "mskAVerDate"
        Me.mskAVerDate.Size = New System.Drawing.Size(251, 25)
        Me.mskAVerDate.TabIndex = 736
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(820, 996)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(45, 20)
        Me.Label46.TabIndex = 735
        Me.Label46.Text = "Date"
        '
        'txtAVerPlace
        '
        Me.txtAVerPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAVerPlace.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAVerPlace.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAVerPlace.Location = New System.Drawing.Point(109, 994)
        Me.txtAVerPlace.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAVerPlace.Name = "txtAVerPlace"
        Me.txtAVerPlace.Size = New System.Drawing.Size(307, 25)
        Me.txtAVerPlace.TabIndex = 734
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(5, 997)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(51, 20)
        Me.Label45.TabIndex = 733
        Me.Label45.Text = "Place"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(5, 966)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(812, 20)
        Me.Label44.TabIndex = 732
        Me.Label44.Text = "for determining my liability under the Income-tax Act as a person responsible for " &
    "deduction of tax at source. "
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(5, 939)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(1084, 20)
        Me.Label43.TabIndex = 731
        Me.Label43.Text = "the income-tax authorities to determine the nature and amount of income of the rec" &
    "ipient of the above remittance as well as documents required "
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(631, 911)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(497, 20)
        Me.Label42.TabIndex = 730
        Me.Label42.Text = "* further undertake to submit the requisite documents for enabling"
        '
        'cboAIWe2
        '
        Me.cboAIWe2.FormattingEnabled = True
        Me.cboAIWe2.Items.AddRange(New Object() {"I", "We"})
        Me.cboAIWe2.Location = New System.Drawing.Point(575, 910)
        Me.cboAIWe2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboAIWe2.Name = "cboAIWe2"
        Me.cboAIWe2.Size = New System.Drawing.Size(52, 24)
        Me.cboAIWe2.TabIndex = 729
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(5, 912)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(529, 20)
        Me.Label41.TabIndex = 728
        Me.Label41.Text = "knowledge and belief and no relevant information has been concealed."
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(425, 881)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(671, 20)
        Me.Label40.TabIndex = 727
        Me.Label40.Text = "(designation)  solemnly declare that the information given above is true to the be" &
    "st of my "
        '
        'txtACapacity
        '
        Me.txtACapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtACapacity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtACapacity.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtACapacity.Location = New System.Drawing.Point(109, 879)
        Me.txtACapacity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtACapacity.Name = "txtACapacity"
        Me.txtACapacity.Size = New System.Drawing.Size(307, 25)
        Me.txtACapacity.TabIndex = 726
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(5, 881)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(90, 20)
        Me.Label39.TabIndex = 725
        Me.Label39.Text = "capacity of"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(1071, 849)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(55, 20)
        Me.Label38.TabIndex = 724
        Me.Label38.Text = "in the "
        '
        'txtAVerSonDaughter
        '
        Me.txtAVerSonDaughter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAVerSonDaughter.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAVerSonDaughter.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAVerSonDaughter.Location = New System.Drawing.Point(793, 848)
        Me.txtAVerSonDaughter.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAVerSonDaughter.Name = "txtAVerSonDaughter"
        Me.txtAVerSonDaughter.Size = New System.Drawing.Size(273, 25)
        Me.txtAVerSonDaughter.TabIndex = 723
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(448, 849)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(338, 20)
        Me.Label36.TabIndex = 722
        Me.Label36.Text = " (full name in block letters), son/daughter of "
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(71, 849)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(24, 20)
        Me.Label35.TabIndex = 721
        Me.Label35.Text = "* ,"
        '
        'txtAVerName
        '
        Me.txtAVerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAVerName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAVerName.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAVerName.Location = New System.Drawing.Point(109, 848)
        Me.txtAVerName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAVerName.Name = "txtAVerName"
        Me.txtAVerName.Size = New System.Drawing.Size(337, 25)
        Me.txtAVerName.TabIndex = 720
        '
        'cboAVerIWe1
        '
        Me.cboAVerIWe1.FormattingEnabled = True
        Me.cboAVerIWe1.Items.AddRange(New Object() {"I", "We"})
        Me.cboAVerIWe1.Location = New System.Drawing.Point(9, 848)
        Me.cboAVerIWe1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboAVerIWe1.Name = "cboAVerIWe1"
        Me.cboAVerIWe1.Size = New System.Drawing.Size(52, 24)
        Me.cboAVerIWe1.TabIndex = 719
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(0, 826)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(1278, 19)
        Me.Label34.TabIndex = 717
        Me.Label34.Text = "Verification"
        '
        'mskADateOfDeduction
        '
        Me.mskADateOfDeduction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskADateOfDeduction.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskADateOfDeduction.Location = New System.Drawing.Point(873, 796)
        Me.mskADateOfDeduction.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskADateOfDeduction.Mask = "##/##/####"
        Me.mskADateOfDeduction.Name = "mskADateOfDeduction"
        Me.mskADateOfDeduction.Size = New System.Drawing.Size(251, 25)
        Me.mskADateOfDeduction.TabIndex = 716
        '
        'txtARateOfTDS
        '
        Me.txtARateOfTDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtARateOfTDS.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARateOfTDS.Location = New System.Drawing.Point(873, 769)
        Me.txtARateOfTDS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARateOfTDS.Name = "txtARateOfTDS"
        Me.txtARateOfTDS.Size = New System.Drawing.Size(251, 25)
        Me.txtARateOfTDS.TabIndex = 715
        Me.txtARateOfTDS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAAmtOfTDS
        '
        Me.txtAAmtOfTDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAAmtOfTDS.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAAmtOfTDS.Location = New System.Drawing.Point(873, 741)
        Me.txtAAmtOfTDS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAAmtOfTDS.Name = "txtAAmtOfTDS"
        Me.txtAAmtOfTDS.Size = New System.Drawing.Size(251, 26)
        Me.txtAAmtOfTDS.TabIndex = 714
        Me.txtAAmtOfTDS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(5, 799)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(141, 20)
        Me.Label33.TabIndex = 713
        Me.Label33.Text = "Date of deduction"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(5, 772)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(134, 20)
        Me.Label32.TabIndex = 712
        Me.Label32.Text = "Rate of TDS (%)"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(5, 745)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(124, 20)
        Me.Label31.TabIndex = 711
        Me.Label31.Text = "Amount of TDS"
        '
        'cboARBICode
        '
        Me.cboARBICode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboARBICode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboARBICode.FormattingEnabled = True
        Me.cboARBICode.Location = New System.Drawing.Point(109, 710)
        Me.cboARBICode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboARBICode.Name = "cboARBICode"
        Me.cboARBICode.Size = New System.Drawing.Size(1015, 25)
        Me.cboARBICode.TabIndex = 705
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(5, 714)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(92, 20)
        Me.Label87.TabIndex = 710
        Me.Label87.Text = "RBI Code *"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(724, 683)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(87, 20)
        Me.Label25.TabIndex = 709
        Me.Label25.Text = "Category *"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(5, 683)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(404, 20)
        Me.Label26.TabIndex = 708
        Me.Label26.Text = "Please furnish the relevant purpose code as per RBI "
        '
        'txtAOtherNatureOfRemittance
        '
        Me.txtAOtherNatureOfRemittance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAOtherNatureOfRemittance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAOtherNatureOfRemittance.Location = New System.Drawing.Point(872, 651)
        Me.txtAOtherNatureOfRemittance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAOtherNatureOfRemittance.Name = "txtAOtherNatureOfRemittance"
        Me.txtAOtherNatureOfRemittance.ReadOnly = True
        Me.txtAOtherNatureOfRemittance.Size = New System.Drawing.Size(253, 25)
        Me.txtAOtherNatureOfRemittance.TabIndex = 703
        '
        'cboANatureOfRemittanceCode
        '
        Me.cboANatureOfRemittanceCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboANatureOfRemittanceCode.DropDownWidth = 500
        Me.cboANatureOfRemittanceCode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboANatureOfRemittanceCode.FormattingEnabled = True
        Me.cboANatureOfRemittanceCode.Items.AddRange(New Object() {"Capital Account|RB-0.1", "Foreign Direct Investments|RB-0.2", "Foreign Portfolio Investment|RB-0.3", "External Commercial Borrowings|RB-0.4", "Short term Loans|RB-0.5", "Banking Capital|RB-0.6", "Financial Derivatives and Others|RB-0.7", "External Assistance|RB-0.8", "Imports|RB-1.1", "Transport|RB-2.1", "Travel|RB-3.1", "Construction Services|RB-5.1", "Insurance and Pension Services|RB-6.1", "Financial Services|RB-7.1", "Telecommunication, Computer – Information  Services|RB-8.1", "Charges for the use of intellectual property n.i.e|RB-9.1", "Other Business Services|RB-10.1", "Personal, Cultural – Recreational services|RB-11.1", "Govt. not included elsewhere (G.n.i.e.)|RB-12.1", "Secondary Income|RB-13.1", "Primary Income|RB-14.1", "Others|RB-15.1", "Maintenance and repair services n.i.e|RB-16.1", "Manufacturing services (goods for processing)|RB-17.1"})
        Me.cboANatureOfRemittanceCode.Location = New System.Drawing.Point(872, 679)
        Me.cboANatureOfRemittanceCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboANatureOfRemittanceCode.Name = "cboANatureOfRemittanceCode"
        Me.cboANatureOfRemittanceCode.Size = New System.Drawing.Size(252, 25)
        Me.cboANatureOfRemittanceCode.TabIndex = 704
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(616, 654)
        Me.Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(193, 20)
        Me.Label70.TabIndex = 707
        Me.Label70.Text = "On case of Other Nature"
        '
        'cboANatureOfRemittance
        '
        Me.cboANatureOfRemittance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboANatureOfRemittance.DropDownWidth = 600
        Me.cboANatureOfRemittance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboANatureOfRemittance.FormattingEnabled = True
        Me.cboANatureOfRemittance.Items.AddRange(New Object() {"ADVERTISEMENT FEE-16.1", "AMC CHARGES-16.2", "ARCHITECTURAL SERVICES-16.3", "BANDWIDTH CHARGES-16.4", "BROKEREAGE CHARGES-16.5", "BUSINESS INCOME OTHER THAN THAT COVERED BY CATEGORIES ABOVE-16.6", "CARGO HANDLING SERVICES INSPECTION and LOGISTICS SERVICES-16.7", "CELLULAR ROAMING CHARGES-16.8", "CHARTER HIRE CHARGES (SHIPPING)-16.9", "CLEARING and FORWARDING CHARGES-16.10", "COMMISSION-16.11", "COMMUNICATION CHARGES-16.12", "CONSULTING SERVICES-16.13", "DESIGNING FEE-16.14", "DIRECTORS FEES-16.15", "DIVIDEND-16.16", "DRILLING-16.17", "ENGINEERING SERVICES-16.18", "EQUIPMENT RENTAL CHARGES-16.19", "FABRICATION SERVICES-16.20", "FEES FOR TECHNICAL SERVICES/ FEES FOR INCLUDED SERVICES-16.21", "FREIGHT CHARGES-16.22", "INCOME FROM IMMOVEABLE PROPERTY-16.23", "INCOME FROM SHIPPING, INLAND WATERWAYS OR AIR TRANSPORT-16.24", "INSTALLATION and COMMISSIONING SERVICES-16.25", "INSURANCE COMMISSIONS-16.26", "INTEREST PAYMENT-16.27", "INVESTMENT INCOME-16.28", "LEASE PAYMENT-16.29", "LICENSING FEE-16.30", "LONG TERM CAPITAL GAINS-16.31", "MEMBERSHIP FEE-16.32", "MOBILESTATION CHARGES-16.33", "PAYMENTS FOR SOFTWARE BUNDLED WITH HARDWARE-16.34", "PAYMENTS TO PROFESSORS, TEACHERS OR RESEARCH SCHOLARS-16.35", "PAYMENTS TO SPORTS PERSON and ARTISTS-16.36", "PAYMENTS TO STUDENTS OR BUSINESS APPRENTICE-16.37", "PENSIONS(OTHER THAN THOSE RELATED TO PAST EMPLOYMENT)-16.38", "PROCESSING CHARGES-16.39", "PROFESSIONAL SERVICES-16.40", "PURCHASE OF SOFTWARE-16.41", "RandD CHARGES-16.42", "REGISTRATION CHARGES-16.43", "REIMBURSEMENT OF EXPENSES-16.44", "REPATRIATION OF SURPLUS FUNDS-16.45", "RETAINERSHIP FEES-16.46", "RETENTION FEES-16.47", "ROYALTY-16.48", "SALES AND MARKETING SERVICES-16.49", "SEISMIC DATA PROCESSING-16.50", "SHORT TERM CAPITAL GAINS-16.51", "SOFTWARE LICENCES-16.52", "SPONSORSHIP FEES-16.53", "SUBSCRIPTION FEES-16.54", "SUPERVISION CHARGES-16.55", "SURVEY FEES-16.56", "TELECASTING SERVICES-16.57", "TENDER FEES-16.58", "TESTING CHARGES-16.59", "TRAINING-16.60", "WARRANTY SERVICES-16.61", "WINNING FROM HORSE RACES-16.62", "WINNING FROM LOTTERIES, CROSSWORD PUZZLES, CARD GAMES AND OTHER GAMES OF ANY SORT-16.63", "CONSULAR RECEIPTS-16.64", "OTHER INCOME / OTHER (NOT IN THE NATURE OF INCOME)-16.99"})
        Me.cboANatureOfRemittance.Location = New System.Drawing.Point(181, 651)
        Me.cboANatureOfRemittance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboANatureOfRemittance.Name = "cboANatureOfRemittance"
        Me.cboANatureOfRemittance.Size = New System.Drawing.Size(311, 25)
        Me.cboANatureOfRemittance.TabIndex = 702
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(4, 655)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(162, 20)
        Me.Label27.TabIndex = 706
        Me.Label27.Text = "Nature of remittance"
        '
        'mskAProposedDateOfRemittance
        '
        Me.mskAProposedDateOfRemittance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAProposedDateOfRemittance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAProposedDateOfRemittance.Location = New System.Drawing.Point(873, 623)
        Me.mskAProposedDateOfRemittance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskAProposedDateOfRemittance.Mask = "##/##/####"
        Me.mskAProposedDateOfRemittance.Name = "mskAProposedDateOfRemittance"
        Me.mskAProposedDateOfRemittance.Size = New System.Drawing.Size(251, 25)
        Me.mskAProposedDateOfRemittance.TabIndex = 669
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(3, 626)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(220, 20)
        Me.Label24.TabIndex = 668
        Me.Label24.Text = "Proposed date of remittance"
        '
        'txtANameOfBranchBank
        '
        Me.txtANameOfBranchBank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtANameOfBranchBank.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtANameOfBranchBank.Location = New System.Drawing.Point(873, 596)
        Me.txtANameOfBranchBank.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtANameOfBranchBank.Name = "txtANameOfBranchBank"
        Me.txtANameOfBranchBank.Size = New System.Drawing.Size(251, 25)
        Me.txtANameOfBranchBank.TabIndex = 667
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(3, 598)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(243, 20)
        Me.Label21.TabIndex = 666
        Me.Label21.Text = "Name of the branch of the bank"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(507, 570)
        Me.Label69.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(168, 20)
        Me.Label69.TabIndex = 665
        Me.Label69.Text = "In case of other Bank"
        '
        'txtAOtherBank
        '
        Me.txtAOtherBank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAOtherBank.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAOtherBank.Location = New System.Drawing.Point(873, 567)
        Me.txtAOtherBank.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAOtherBank.Name = "txtAOtherBank"
        Me.txtAOtherBank.ReadOnly = True
        Me.txtAOtherBank.Size = New System.Drawing.Size(251, 25)
        Me.txtAOtherBank.TabIndex = 664
        '
        'cboANameofBank
        '
        Me.cboANameofBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboANameofBank.DropDownWidth = 500
        Me.cboANameofBank.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboANameofBank.FormattingEnabled = True
        Me.cboANameofBank.Items.AddRange(New Object() {"Abhyudaya Cooperative Bank", "Abu Dhabi Commercial Bank", "Ahmedabad Mercantile Cooperative Bank", "Akola Janata Commercial Cooperative Bank", "Allahabad Bank", "Almora Urban Co-Operative Bank Ltd", " Andhra Bank", " Andhra Pragathi Grameena Bank", "Apna Sahakari Bank Ltd", "Australia and New Zealand Banking Group Ltd", "Axis Bank", "Bank Internasional Indonesia", "Bank of America", "Bank of Bahrein and Kuwait", "Bank of Baroda", "Bank of Ceylon", "Bank of India", "Bank of Maharashtra", "Bank of Tokyo Mitsubishi Ltd", "Barclays Bank", "Bassein Catholic Co-Op Bank Ltd", "Bharat Cooperative Bank Mumbai Ltd", "Bharatiya Mahila Bank Ltd", "BNP Paribas Bank", "Canara Bank", "Capital Local Area Bank Ltd", "Catholic Syrian Bank", "Central Bank of India", "Chinatrust Commercial Bank", "CITI Bank", "Citizen Credit Cooperative Bank", "City Union Bank Ltd", "Commonwealth Bank of Australia", "Corporation Bank", "Credit Agricole Corporate and Investment Bank", "Credit Suisse AG", "DBS Bank Ltd", "DCB Bank Ltd", "Dena Bank", "Deposit Insurance and Credit Guarantee Corporation", "Deutsche Bank", "Dhanlaxmi Bank Ltd", "DICGC", "Doha Bank QSC", "Dombivli Nagari Sahakari Bank Ltd", "Export Import Bank of India", "Federal Bank Ltd", "Firstrand Bank Ltd", "G P Parsik Bank", "Gurgaon Gramin Bank Ltd", "HDFC Bank Ltd", "HSBX", "HSBC Bank Oman Saog", "ICICI Bank Ltd", "IDBI Ltd", "Indian Bank", "Indian Overseas Bank", "Indusind Bank Ltd", "Industrial and Commercial Bank of China Ltd", "ING Vysya Bank Ltd", "Jalgaon Janata Sahkari Bank Ltd", "Janakalyan Sahkari Bank Ltd", "Janaseva Sahakari Bank (Borivli) Ltd", "Janaseva Sahakari Bank Ltd", "Janata Sahakari Bank Ltd (Pune)", "Jankalyan Sahakari Bank Ltd", "JP Morgan Chase Bank NA", "Kallappanna Awade Ichalkaranji Janata Sahakari Bank Ltd", "Kalupur Commercial Cooperative Bank", "Kapol Cooperative Bank", "Karnataka Bank Ltd", "Karnataka Vikas Grameena Bank", "Karur Vysya Bank", "Kerala Gramin Bank", "Kotak Mahindra Bank", "Laxmi Vilas Bank", "Mahanagar Cooperative Bank Ltd", "Maharashtra State Cooperative Bank", "Mashreq Bank", "Mizuho Corporation Bank Ltd", "Nagar Urban Co-Operative Bank", "Nagpur Nagrik Sahakari Bank Ltd", "National Australia Bank", "New India Cooperative Bank Ltd", "NKGSB Cooperative Bank Ltd", "North Malabar Sahakari Bank Ltd", "Oman International Bank", "Oriental Bank of Commerce", "Pragathi Krishna Gramin Bank", "Prathama Bank", "Prime Co-Operative Bank Ltd", "Punjab and Maharashtra Cooperative Bank Ltd", "Punjab and Sind Bank", "Punjab National Bank", "Rabobank International", "Rajgurunagar Sahakari Bank Ltd", "Rajkot Nagarik Sahakari Bank Ltd", "Ratnakar Bank Ltd", "Reserve Bank of India", "Sahebrao Deshmukh Co-Op. Bank Ltd", "SBER Bank", "Shikshak Sahakari Bank Ltd", "Shinhan Bank", "Shri Chhatrapati Rajarshi Shahu Urban Co-Op Bank Ltd", "Societe Generale", "Solapur Janata Sahkari Bank Ltd", "South Indian Bank", "Standard Chartered Bank", "State Bank of Bikaner and Jaipur", "State Bank of Hyderabad", "State Bank of India", "State Bank of Mauritius Ltd", "State Bank of Mysore", "State Bank of Patiala", "State Bank of Travancore", "Sumitomo Mitsui Banking Corporation", "Sutex Cooperative Bank Ltd", "Syndicate Bank", "Tamil Nadu Mercantile Bank", "The A.P. Mahesh Co-Op Urban Bank Ltd", "The Akola District Central Co-Operative Bank", "The Andhra Pradesh State Coop Bank Ltd", "The Bank of Nova Scotia", "The Cosmos Cooperative Bank Ltd", "The Delhi State Cooperative Bank Ltd", "The Gadchiroli District Central Cooperative Bank Ltd", "The Greater Bombay Co-operative Bank Ltd", "The Gujarat Peoples Co-Op Bank", "The Jalgaon Peoples Co-Op Bank", "The Jammu and Kashmir Bank", "The Kalyan Janata Sahakari Bank Ltd", "The Kangra Central Cooperative Bank Ltd", "The Kangra Cooperative Bank Ltd", "The Karad Urban Co-op Bank Ltd", "The Karnataka State Apex Cooperative Bank Ltd", "The Kurmanchal Nagar Sahkari Bank Ltd", "The Mehsana Urban Cooperative Bank Ltd", "The Mumbai District Central Co-Op Bank Ltd", "The Muncipal Co Operative Bank Ltd, Mumbai", "The Nainital Bank Ltd", "The Nasik Merchants Co-Op Bank Ltd", "The Rajasthan State Cooperative Bank Ltd", "The Royal Bank of Scotland N.V.", "The Saraswat Cooperative Bank Ltd", "The Seva Vikas Co-Operative Bank Ltd", "The Shamrao Vithal Cooperative Bank Ltd", "The Surat District Co Operative Bank Ltd", "The Surat Peoples Co-Op Bank Ltd", "The Tamilnadu State Apex Cooperative Bank", "The Thane Bharat Sahakari Bank Ltd", "The Thane District Central Co-Op Bank Ltd", "The Varachha Co-Op. Bank Ltd", "The Vishweshwar Sahakari Bank Ltd", "The West Bengal State Cooperative Bank Ltd", "The Zeroastrian Cooperative Bank Limited", "TJSB Sahakari Bank Ltd", "Tumkur Grain Merchant Cooperative Bank Ltd", "UCO Bank", "Union Bank of India", "United Bank of India", "United Overseas Bank", "Vasai Vikas Sahakari Bank Ltd", "Vijaya Bank", "Westpac Banking Corporation", "Woori Bank", "Yes Bank Ltd", "Zila Sahkari Bank Ltd Ghaziabad", "The HASTI Co-Operative Bank Ltd", "Bandhan Bank Limited", "IDFC Bank Limited", "Industrial Bank of Korea", "National Bank of Abu Dhabi PJSC", "Surat National Cooperative Bank Limited", "Other Bank"})
        Me.cboANameofBank.Location = New System.Drawing.Point(181, 567)
        Me.cboANameofBank.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboANameofBank.Name = "cboANameofBank"
        Me.cboANameofBank.Size = New System.Drawing.Size(311, 25)
        Me.cboANameofBank.TabIndex = 527
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(1, 571)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(117, 20)
        Me.Label20.TabIndex = 526
        Me.Label20.Text = "Name of bank "
        '
        'txtAAggrAntOfRemittanceMade
        '
        Me.txtAAggrAntOfRemittanceMade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAAggrAntOfRemittanceMade.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAAggrAntOfRemittanceMade.Location = New System.Drawing.Point(873, 539)
        Me.txtAAggrAntOfRemittanceMade.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAAggrAntOfRemittanceMade.Name = "txtAAggrAntOfRemittanceMade"
        Me.txtAAggrAntOfRemittanceMade.Size = New System.Drawing.Size(251, 26)
        Me.txtAAggrAntOfRemittanceMade.TabIndex = 525
        Me.txtAAggrAntOfRemittanceMade.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(3, 543)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(747, 20)
        Me.Label19.TabIndex = 524
        Me.Label19.Text = "Aggregate amount of remittances made during the financial year including this prop" &
    "osed remittance"
        '
        'txtAAmtPayableBeforeTDS
        '
        Me.txtAAmtPayableBeforeTDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAAmtPayableBeforeTDS.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAAmtPayableBeforeTDS.Location = New System.Drawing.Point(873, 511)
        Me.txtAAmtPayableBeforeTDS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAAmtPayableBeforeTDS.Name = "txtAAmtPayableBeforeTDS"
        Me.txtAAmtPayableBeforeTDS.Size = New System.Drawing.Size(251, 26)
        Me.txtAAmtPayableBeforeTDS.TabIndex = 523
        Me.txtAAmtPayableBeforeTDS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(4, 512)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(376, 20)
        Me.Label14.TabIndex = 522
        Me.Label14.Text = "Amount payable before TDS (In Indian Currency) "
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(0, 490)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(1301, 19)
        Me.Label37.TabIndex = 521
        Me.Label37.Text = resources.GetString("Label37.Text")
        '
        'txtARemittanceMadeCountryOther
        '
        Me.txtARemittanceMadeCountryOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtARemittanceMadeCountryOther.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARemittanceMadeCountryOther.Location = New System.Drawing.Point(873, 460)
        Me.txtARemittanceMadeCountryOther.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARemittanceMadeCountryOther.Name = "txtARemittanceMadeCountryOther"
        Me.txtARemittanceMadeCountryOther.ReadOnly = True
        Me.txtARemittanceMadeCountryOther.Size = New System.Drawing.Size(251, 26)
        Me.txtARemittanceMadeCountryOther.TabIndex = 520
        '
        'Label279
        '
        Me.Label279.AutoSize = True
        Me.Label279.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label279.Location = New System.Drawing.Point(869, 382)
        Me.Label279.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label279.Name = "Label279"
        Me.Label279.Size = New System.Drawing.Size(72, 20)
        Me.Label279.TabIndex = 519
        Me.Label279.Text = "Zip code"
        '
        'Label278
        '
        Me.Label278.AutoSize = True
        Me.Label278.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label278.Location = New System.Drawing.Point(869, 325)
        Me.Label278.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label278.Name = "Label278"
        Me.Label278.Size = New System.Drawing.Size(107, 20)
        Me.Label278.TabIndex = 518
        Me.Label278.Text = "Area/Locality"
        '
        'txtARecipientEmail
        '
        Me.txtARecipientEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtARecipientEmail.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARecipientEmail.Location = New System.Drawing.Point(7, 462)
        Me.txtARecipientEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARecipientEmail.Name = "txtARecipientEmail"
        Me.txtARecipientEmail.Size = New System.Drawing.Size(274, 26)
        Me.txtARecipientEmail.TabIndex = 506
        '
        'Label258
        '
        Me.Label258.AutoSize = True
        Me.Label258.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label258.Location = New System.Drawing.Point(4, 438)
        Me.Label258.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(118, 20)
        Me.Label258.TabIndex = 517
        Me.Label258.Text = "Email Address"
        '
        'cboARemittanceMadeCountry
        '
        Me.cboARemittanceMadeCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboARemittanceMadeCountry.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboARemittanceMadeCountry.FormattingEnabled = True
        Me.cboARemittanceMadeCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", _
                                                                                       "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", _
                                                                                       "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", _
                                                                                       "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", _
                                                                                       "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboARemittanceMadeCountry.Location = New System.Drawing.Point(592, 460)
        Me.cboARemittanceMadeCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboARemittanceMadeCountry.Name = "cboARemittanceMadeCountry"
        Me.cboARemittanceMadeCountry.Size = New System.Drawing.Size(265, 27)
        Me.cboARemittanceMadeCountry.TabIndex = 508
        '
        'Label259
        '
        Me.Label259.AutoSize = True
        Me.Label259.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label259.Location = New System.Drawing.Point(284, 438)
        Me.Label259.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(86, 20)
        Me.Label259.TabIndex = 516
        Me.Label259.Text = "Phone No."
        '
        'txtARecipientPhone
        '
        Me.txtARecipientPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtARecipientPhone.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARecipientPhone.Location = New System.Drawing.Point(287, 462)
        Me.txtARecipientPhone.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARecipientPhone.Name = "txtARecipientPhone"
        Me.txtARecipientPhone.Size = New System.Drawing.Size(293, 26)
        Me.txtARecipientPhone.TabIndex = 507
        '
        'Label260
        '
        Me.Label260.AutoSize = True
        Me.Label260.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label260.Location = New System.Drawing.Point(588, 437)
        Me.Label260.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label260.Name = "Label260"
        Me.Label260.Size = New System.Drawing.Size(292, 20)
        Me.Label260.TabIndex = 515
        Me.Label260.Text = "Country to Which Remittance is made"
        '
        'cboARecipientCountry
        '
        Me.cboARecipientCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboARecipientCountry.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboARecipientCountry.FormattingEnabled = True
        Me.cboARecipientCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", _
                                                                                    "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", _
                                                                                    "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", _
                                                                                    "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", _
                                                                                    "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboARecipientCountry.Location = New System.Drawing.Point(592, 405)
        Me.cboARecipientCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboARecipientCountry.Name = "cboARecipientCountry"
        Me.cboARecipientCountry.Size = New System.Drawing.Size(265, 27)
        Me.cboARecipientCountry.TabIndex = 504
        '
        'Label261
        '
        Me.Label261.AutoSize = True
        Me.Label261.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label261.Location = New System.Drawing.Point(284, 382)
        Me.Label261.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(48, 20)
        Me.Label261.TabIndex = 514
        Me.Label261.Text = "State"
        '
        'txtARecipientCity
        '
        Me.txtARecipientCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtARecipientCity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARecipientCity.Location = New System.Drawing.Point(7, 406)
        Me.txtARecipientCity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARecipientCity.Name = "txtARecipientCity"
        Me.txtARecipientCity.Size = New System.Drawing.Size(274, 26)
        Me.txtARecipientCity.TabIndex = 502
        '
        'Label262
        '
        Me.Label262.AutoSize = True
        Me.Label262.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label262.Location = New System.Drawing.Point(3, 382)
        Me.Label262.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(143, 20)
        Me.Label262.TabIndex = 513
        Me.Label262.Text = "Town/City/District"
        '
        'Label263
        '
        Me.Label263.AutoSize = True
        Me.Label263.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label263.Location = New System.Drawing.Point(585, 327)
        Me.Label263.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(192, 20)
        Me.Label263.TabIndex = 512
        Me.Label263.Text = " Road/Street/Post Office"
        '
        'txtRecipientRoad
        '
        Me.txtRecipientRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRecipientRoad.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecipientRoad.Location = New System.Drawing.Point(592, 351)
        Me.txtRecipientRoad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtRecipientRoad.Name = "txtRecipientRoad"
        Me.txtRecipientRoad.Size = New System.Drawing.Size(266, 26)
        Me.txtRecipientRoad.TabIndex = 500
        '
        'txtARecipientArea
        '
        Me.txtARecipientArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtARecipientArea.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARecipientArea.Location = New System.Drawing.Point(872, 351)
        Me.txtARecipientArea.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARecipientArea.Name = "txtARecipientArea"
        Me.txtARecipientArea.Size = New System.Drawing.Size(253, 26)
        Me.txtARecipientArea.TabIndex = 501
        '
        'cboARecipientState
        '
        Me.cboARecipientState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboARecipientState.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboARecipientState.FormattingEnabled = True
        Me.cboARecipientState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS  ", "ANDHRA PRADESH  ", "ARUNACHAL PRADESH  ", "ASSAM  ", "BIHAR  ", "CHANDIGARH  ", "CHHATISHGARH  ", "DADRA & NAGAR HAVELI  ", "DAMAN & DIU  ", "DELHI  ", "GOA  ", "GUJARAT  ", "HARYANA  ", "HIMACHAL PRADESH  ", "JAMMU & KASHMIR  ", "JHARKHAND  ", "KARNATAKA  ", "KERALA  ", "LAKHSWADEEP  ", "MADHYA PRADESH  ", "MAHARASHTRA  ", "MANIPUR  ", "MEGHALAYA  ", "MIZORAM  ", "NAGALAND  ", "ORISSA  ", "PONDICHERRY  ", "PUNJAB  ", "RAJASTHAN  ", "SIKKIM  ", "TAMILNADU  ", "TRIPURA  ", "UTTAR PRADESH  ", "UTTARANCHAL  ", "WEST BENGAL", "TELANGANA", "ODISHA"})
    End Sub

End Class
