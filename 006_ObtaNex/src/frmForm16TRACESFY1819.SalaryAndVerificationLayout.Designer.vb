Partial Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm16TRACESFY1819))
        Dim TipAppearance17 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType23 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(1017, 20)
        Me.Label38.TabIndex = 429
        Me.Label38.Text = "I. DETAILS OF TAX DEDUCTED AND DEPOSITED IN THE CENTRAL GOVERNMENT ACCOUNT THROUG" &
    "H BOOK ADJUSTMENT"
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.txtUserNote)
        Me.TabPage3.Controls.Add(Me.Label50)
        Me.TabPage3.Controls.Add(Me.Label49)
        Me.TabPage3.Controls.Add(Me.Label48)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.Label52)
        Me.TabPage3.Controls.Add(Me.chkDoNotUseLegends)
        Me.TabPage3.Controls.Add(Me.chkDoNotPrintAnnexureA)
        Me.TabPage3.Controls.Add(Me.chkNotes)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.mskDate)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.txtPlace)
        Me.TabPage3.Controls.Add(Me.Label44)
        Me.TabPage3.Controls.Add(Me.txtCapacity)
        Me.TabPage3.Controls.Add(Me.Label45)
        Me.TabPage3.Controls.Add(Me.txtSonOrDaughterOf)
        Me.TabPage3.Controls.Add(Me.Label46)
        Me.TabPage3.Controls.Add(Me.txtPersonResponsibleName)
        Me.TabPage3.Controls.Add(Me.Label47)
        Me.TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1400, 722)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Verification"
        '
        'txtUserNote
        '
        Me.txtUserNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserNote.Location = New System.Drawing.Point(155, 532)
        Me.txtUserNote.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserNote.Name = "txtUserNote"
        Me.txtUserNote.Size = New System.Drawing.Size(897, 23)
        Me.txtUserNote.TabIndex = 5
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(4, 533)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(130, 18)
        Me.Label50.TabIndex = 450
        Me.Label50.Text = "User Foot Note:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(4, 501)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(783, 18)
        Me.Label49.TabIndex = 448
        Me.Label49.Text = "6.  In items I and II, in column for tax deposited in respect of deductee, furnis" &
    "h total amount of TDS and education cess."
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(4, 439)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(1141, 62)
        Me.Label48.TabIndex = 447
        Me.Label48.Text = resources.GetString("Label48.Text")
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(4, 388)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(1124, 37)
        Me.Label43.TabIndex = 446
        Me.Label43.Text = resources.GetString("Label43.Text")
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(4, 356)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(977, 18)
        Me.Label42.TabIndex = 445
        Me.Label42.Text = "3.  The deductor shall furnish the address of the Commissioner of Income-tax (TDS" &
    ") having jurisdiction as regards TDS statements of the assessee."
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(4, 324)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(386, 18)
        Me.Label41.TabIndex = 444
        Me.Label41.Text = "2.  Non-Government deductors to fill information in item II."
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(4, 273)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(1189, 37)
        Me.Label52.TabIndex = 443
        Me.Label52.Text = "1.  Government deductors to fill information in item I if tax is paid without prod" &
    "uction of an income-tax challan and in item II if tax is paid accompanied by an " &
    "income-tax challan."
        '
        'chkDoNotUseLegends
        '
        Me.chkDoNotUseLegends.AutoSize = True
        Me.chkDoNotUseLegends.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDoNotUseLegends.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDoNotUseLegends.Location = New System.Drawing.Point(8, 174)
        Me.chkDoNotUseLegends.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDoNotUseLegends.Name = "chkDoNotUseLegends"
        Me.chkDoNotUseLegends.Size = New System.Drawing.Size(253, 22)
        Me.chkDoNotUseLegends.TabIndex = 434
        Me.chkDoNotUseLegends.Text = "Do not Print Form 16 Legends"
        Me.chkDoNotUseLegends.UseVisualStyleBackColor = True
        '
        'chkDoNotPrintAnnexureA
        '
        Me.chkDoNotPrintAnnexureA.AutoSize = True
        Me.chkDoNotPrintAnnexureA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDoNotPrintAnnexureA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDoNotPrintAnnexureA.Location = New System.Drawing.Point(8, 202)
        Me.chkDoNotPrintAnnexureA.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDoNotPrintAnnexureA.Name = "chkDoNotPrintAnnexureA"
        Me.chkDoNotPrintAnnexureA.Size = New System.Drawing.Size(210, 22)
        Me.chkDoNotPrintAnnexureA.TabIndex = 435
        Me.chkDoNotPrintAnnexureA.Text = "Do Not Print Annexure-A"
        Me.chkDoNotPrintAnnexureA.UseVisualStyleBackColor = True
        '
        'chkNotes
        '
        Me.chkNotes.AutoSize = True
        Me.chkNotes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNotes.Location = New System.Drawing.Point(8, 145)
        Me.chkNotes.Margin = New System.Windows.Forms.Padding(4)
        Me.chkNotes.Name = "chkNotes"
        Me.chkNotes.Size = New System.Drawing.Size(277, 22)
        Me.chkNotes.TabIndex = 433
        Me.chkNotes.Text = "Print Notes in Form 16 in Printing"
        Me.chkNotes.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(4, 244)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(53, 18)
        Me.Label40.TabIndex = 442
        Me.Label40.Text = "Notes"
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate.Location = New System.Drawing.Point(857, 106)
        Me.mskDate.Margin = New System.Windows.Forms.Padding(4)
        Me.mskDate.Mask = "##/##/####"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(153, 23)
        Me.mskDate.TabIndex = 4
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(755, 108)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(45, 20)
        Me.Label39.TabIndex = 441
        Me.Label39.Text = "Date"
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(421, 105)
        Me.txtPlace.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(325, 23)
        Me.txtPlace.TabIndex = 3
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(4, 107)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(51, 20)
        Me.Label44.TabIndex = 440
        Me.Label44.Text = "Place"
        '
        'txtCapacity
        '
        Me.txtCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCapacity.Location = New System.Drawing.Point(421, 74)
        Me.txtCapacity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCapacity.Name = "txtCapacity"
        Me.txtCapacity.Size = New System.Drawing.Size(589, 23)
        Me.txtCapacity.TabIndex = 2
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(4, 76)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(311, 20)
        Me.Label45.TabIndex = 439
        Me.Label45.Text = "Working in the Capacity of (Designation)"
        '
        'txtSonOrDaughterOf
        '
        Me.txtSonOrDaughterOf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSonOrDaughterOf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSonOrDaughterOf.Location = New System.Drawing.Point(421, 43)
        Me.txtSonOrDaughterOf.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSonOrDaughterOf.Name = "txtSonOrDaughterOf"
        Me.txtSonOrDaughterOf.Size = New System.Drawing.Size(589, 23)
        Me.txtSonOrDaughterOf.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(4, 46)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(141, 20)
        Me.Label46.TabIndex = 438
        Me.Label46.Text = "Son / Daughter of"
        '
        'txtPersonResponsibleName
        '
        Me.txtPersonResponsibleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonResponsibleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPersonResponsibleName.Location = New System.Drawing.Point(421, 11)
        Me.txtPersonResponsibleName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPersonResponsibleName.Name = "txtPersonResponsibleName"
        Me.txtPersonResponsibleName.Size = New System.Drawing.Size(589, 23)
        Me.txtPersonResponsibleName.TabIndex = 0
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(4, 12)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(384, 20)
        Me.Label47.TabIndex = 437
        Me.Label47.Text = "Name of Person Responsible for Deduction of Tax"
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.Label132)
        Me.TabPage4.Controls.Add(Me.ComboBox1)
        Me.TabPage4.Controls.Add(Me.cboNewTaxRegime)
        Me.TabPage4.Controls.Add(Me.Label131)
        Me.TabPage4.Controls.Add(Me.Label115)
        Me.TabPage4.Controls.Add(Me.txtOtherSection10Exempt)
        Me.TabPage4.Controls.Add(Me.Label114)
        Me.TabPage4.Controls.Add(Me.Label110)
        Me.TabPage4.Controls.Add(Me.txtHRA10of13A)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.txtLeaveEncashment10Of10AA)
        Me.TabPage4.Controls.Add(Me.Label95)
        Me.TabPage4.Controls.Add(Me.txtCommutedPension10of10A)
        Me.TabPage4.Controls.Add(Me.Label111)
        Me.TabPage4.Controls.Add(Me.txtGratuity10of10)
        Me.TabPage4.Controls.Add(Me.Label112)
        Me.TabPage4.Controls.Add(Me.txtTravelConcession10Of5)
        Me.TabPage4.Controls.Add(Me.Label113)
        Me.TabPage4.Controls.Add(Me.txtStandardDeduction)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.Label78)
        Me.TabPage4.Controls.Add(Me.txtIncomeChargeableToSalary)
        Me.TabPage4.Controls.Add(Me.txtTotal16Deduction)
        Me.TabPage4.Controls.Add(Me.Label75)
        Me.TabPage4.Controls.Add(Me.Label76)
        Me.TabPage4.Controls.Add(Me.txtProfTax)
        Me.TabPage4.Controls.Add(Me.txtEntertainmentAllowance)
        Me.TabPage4.Controls.Add(Me.Label71)
        Me.TabPage4.Controls.Add(Me.Label72)
        Me.TabPage4.Controls.Add(Me.Label73)
        Me.TabPage4.Controls.Add(Me.txtTaxablePreviousEmployer)
        Me.TabPage4.Controls.Add(Me.Label69)
        Me.TabPage4.Controls.Add(Me.txtCurrEmployerSalaryAfterUnderSec10Ded)
        Me.TabPage4.Controls.Add(Me.Label68)
        Me.TabPage4.Controls.Add(Me.txtDeduction10)
        Me.TabPage4.Controls.Add(Me.sprSection10)
        Me.TabPage4.Controls.Add(Me.Label67)
        Me.TabPage4.Controls.Add(Me.txtTotalGrossSalary)
        Me.TabPage4.Controls.Add(Me.txtSalaryC)
        Me.TabPage4.Controls.Add(Me.txtSalaryB)
        Me.TabPage4.Controls.Add(Me.Label66)
        Me.TabPage4.Controls.Add(Me.Label65)
        Me.TabPage4.Controls.Add(Me.Label64)
        Me.TabPage4.Controls.Add(Me.Label62)
        Me.TabPage4.Controls.Add(Me.Label63)
        Me.TabPage4.Controls.Add(Me.Label61)
        Me.TabPage4.Controls.Add(Me.txtSalaryA)
        Me.TabPage4.Controls.Add(Me.Label60)
        Me.TabPage4.Controls.Add(Me.Label59)
        Me.TabPage4.Controls.Add(Me.Label58)
        Me.TabPage4.Controls.Add(Me.Label57)
        Me.TabPage4.Controls.Add(Me.Label56)
        Me.TabPage4.Controls.Add(Me.Label55)
        Me.TabPage4.Controls.Add(Me.Label54)
        Me.TabPage4.Controls.Add(Me.Label53)
        Me.TabPage4.Controls.Add(Me.Label51)
        Me.TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage4.Location = New System.Drawing.Point(4, 29)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1400, 722)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Part-B (I)"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.ForeColor = System.Drawing.Color.Black
        Me.Label132.Location = New System.Drawing.Point(45, 54)
        Me.Label132.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(364, 20)
        Me.Label132.TabIndex = 488
        Me.Label132.Text = "A.       Whether opting for taxation u/s 115BAC?"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboBox1.Location = New System.Drawing.Point(815, 56)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 25)
        Me.ComboBox1.TabIndex = 487
        '
        'cboNewTaxRegime
        '
        Me.cboNewTaxRegime.FormattingEnabled = True
        Me.cboNewTaxRegime.Items.AddRange(New Object() {"Y", "N"})
        Me.cboNewTaxRegime.Location = New System.Drawing.Point(1095, 349)
        Me.cboNewTaxRegime.Name = "cboNewTaxRegime"
        Me.cboNewTaxRegime.Size = New System.Drawing.Size(121, 25)
        Me.cboNewTaxRegime.TabIndex = 486
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.ForeColor = System.Drawing.Color.Black
        Me.Label131.Location = New System.Drawing.Point(185, 349)
        Me.Label131.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(364, 20)
        Me.Label131.TabIndex = 485
        Me.Label131.Text = "A.       Whether opting for taxation u/s 115BAC?"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(93, 504)
        Me.Label115.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(599, 18)
        Me.Label115.TabIndex = 482
        Me.Label115.Text = "(h)    Total amount of exemption claimed under section 10 [2(a)+2(b)+2(c)+2(d)+" &
    "2(e)+2(g)]"
        '
        'txtOtherSection10Exempt
        '
        Me.txtOtherSection10Exempt.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtOtherSection10Exempt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherSection10Exempt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherSection10Exempt.Location = New System.Drawing.Point(955, 472)
        Me.txtOtherSection10Exempt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOtherSection10Exempt.Name = "txtOtherSection10Exempt"
        Me.txtOtherSection10Exempt.ReadOnly = True
        Me.txtOtherSection10Exempt.Size = New System.Drawing.Size(126, 23)
        Me.txtOtherSection10Exempt.TabIndex = 11
        Me.txtOtherSection10Exempt.TabStop = False
        Me.txtOtherSection10Exempt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(93, 481)
        Me.Label114.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(396, 18)
        Me.Label114.TabIndex = 480
        Me.Label114.Text = "(g)    Total amount of any other exemption under section 10"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(95, 369)
        Me.Label110.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(356, 18)
        Me.Label110.TabIndex = 479
        Me.Label110.Text = "(f)    Amount of any other exemption under section 10"
        '
        'txtHRA10of13A
        '
        Me.txtHRA10of13A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHRA10of13A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRA10of13A.Location = New System.Drawing.Point(956, 338)
        Me.txtHRA10of13A.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHRA10of13A.Name = "txtHRA10of13A"
        Me.txtHRA10of13A.Size = New System.Drawing.Size(126, 23)
        Me.txtHRA10of13A.TabIndex = 9
        Me.txtHRA10of13A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(95, 346)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(333, 18)
        Me.Label29.TabIndex = 477
        Me.Label29.Text = "(e)    House rent allowance under section 10(13A)"
        '
        'txtLeaveEncashment10Of10AA
        '
        Me.txtLeaveEncashment10Of10AA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeaveEncashment10Of10AA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeaveEncashment10Of10AA.Location = New System.Drawing.Point(956, 312)
        Me.txtLeaveEncashment10Of10AA.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLeaveEncashment10Of10AA.Name = "txtLeaveEncashment10Of10AA"
        Me.txtLeaveEncashment10Of10AA.Size = New System.Drawing.Size(126, 23)
        Me.txtLeaveEncashment10Of10AA.TabIndex = 8
        Me.txtLeaveEncashment10Of10AA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(95, 321)
        Me.Label95.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(486, 18)
        Me.Label95.TabIndex = 475
        Me.Label95.Text = "(d)    Cash equivalent of leave salary encashment under section 10(10AA)"
        '
        'txtCommutedPension10of10A
        '
        Me.txtCommutedPension10of10A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCommutedPension10of10A.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCommutedPension10of10A.Location = New System.Drawing.Point(956, 286)
        Me.txtCommutedPension10of10A.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCommutedPension10of10A.Name = "txtCommutedPension10of10A"
        Me.txtCommutedPension10of10A.Size = New System.Drawing.Size(126, 23)
        Me.txtCommutedPension10of10A.TabIndex = 7
        Me.txtCommutedPension10of10A.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(95, 295)
        Me.Label111.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(375, 18)
        Me.Label111.TabIndex = 473
        Me.Label111.Text = "(c)    Commuted value of pension under section 10(10A)"
        '
        'txtGratuity10of10
        '
        Me.txtGratuity10of10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGratuity10of10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGratuity10of10.Location = New System.Drawing.Point(956, 260)
        Me.txtGratuity10of10.Margin = New System.Windows.Forms.Padding(4)
        Me.txtGratuity10of10.Name = "txtGratuity10of10"
        Me.txtGratuity10of10.Size = New System.Drawing.Size(126, 23)
        Me.txtGratuity10of10.TabIndex = 6
        Me.txtGratuity10of10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(95, 269)
        Me.Label112.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(376, 18)
        Me.Label112.TabIndex = 471
        Me.Label112.Text = "(b)    Death-cum-retirement gratuity under section 10(10)"
        '
        'txtTravelConcession10Of5
        '
        Me.txtTravelConcession10Of5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTravelConcession10Of5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTravelConcession10Of5.Location = New System.Drawing.Point(956, 234)
        Me.txtTravelConcession10Of5.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTravelConcession10Of5.Name = "txtTravelConcession10Of5"
        Me.txtTravelConcession10Of5.Size = New System.Drawing.Size(126, 23)
        Me.txtTravelConcession10Of5.TabIndex = 5
        Me.txtTravelConcession10Of5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(95, 243)
        Me.Label113.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(387, 18)
        Me.Label113.TabIndex = 469
        Me.Label113.Text = "(a)    Travel concession or assistance under section 10(5)"
        '
        'txtStandardDeduction
        '
        Me.txtStandardDeduction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStandardDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStandardDeduction.Location = New System.Drawing.Point(955, 565)
        Me.txtStandardDeduction.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStandardDeduction.Name = "txtStandardDeduction"
        Me.txtStandardDeduction.Size = New System.Drawing.Size(126, 23)
        Me.txtStandardDeduction.TabIndex = 14
        Me.txtStandardDeduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(87, 574)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(303, 18)
        Me.Label11.TabIndex = 456
        Me.Label11.Text = "(a)    Standard deduction under section 16(ia)"
        '
        'Label78
        '
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(25, 709)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(1199, 1)
        Me.Label78.TabIndex = 454
        Me.Label78.Text = "Label78"
        '
        'txtIncomeChargeableToSalary
        '
        Me.txtIncomeChargeableToSalary.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtIncomeChargeableToSalary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIncomeChargeableToSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncomeChargeableToSalary.Location = New System.Drawing.Point(1093, 669)
        Me.txtIncomeChargeableToSalary.Margin = New System.Windows.Forms.Padding(4)
        Me.txtIncomeChargeableToSalary.Name = "txtIncomeChargeableToSalary"
        Me.txtIncomeChargeableToSalary.ReadOnly = True
        Me.txtIncomeChargeableToSalary.Size = New System.Drawing.Size(126, 23)
        Me.txtIncomeChargeableToSalary.TabIndex = 18
        Me.txtIncomeChargeableToSalary.TabStop = False
        Me.txtIncomeChargeableToSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal16Deduction
        '
        Me.txtTotal16Deduction.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotal16Deduction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal16Deduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal16Deduction.Location = New System.Drawing.Point(1093, 643)
        Me.txtTotal16Deduction.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotal16Deduction.Name = "txtTotal16Deduction"
        Me.txtTotal16Deduction.ReadOnly = True
        Me.txtTotal16Deduction.Size = New System.Drawing.Size(126, 23)
        Me.txtTotal16Deduction.TabIndex = 17
        Me.txtTotal16Deduction.TabStop = False
        Me.txtTotal16Deduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(44, 677)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(422, 18)
        Me.Label75.TabIndex = 446
        Me.Label75.Text = "6.         Income chargeable under the head ""Salaries"" [(3+1(e)-5]"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(44, 652)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(457, 18)
        Me.Label76.TabIndex = 445
        Me.Label76.Text = "5.         Total amount of deductions under section 16 [4(a)+4(b)+4(c)]"
        '
        'txtProfTax
        '
        Me.txtProfTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProfTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProfTax.Location = New System.Drawing.Point(955, 617)
        Me.txtProfTax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtProfTax.Name = "txtProfTax"
        Me.txtProfTax.Size = New System.Drawing.Size(126, 23)
        Me.txtProfTax.TabIndex = 16
        Me.txtProfTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEntertainmentAllowance
        '
        Me.txtEntertainmentAllowance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEntertainmentAllowance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntertainmentAllowance.Location = New System.Drawing.Point(955, 591)
        Me.txtEntertainmentAllowance.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEntertainmentAllowance.Name = "txtEntertainmentAllowance"
        Me.txtEntertainmentAllowance.Size = New System.Drawing.Size(126, 23)
        Me.txtEntertainmentAllowance.TabIndex = 15
        Me.txtEntertainmentAllowance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(87, 626)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(304, 18)
        Me.Label71.TabIndex = 442
        Me.Label71.Text = "(c)    Tax on employment under section 16(iii)"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(87, 600)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(332, 18)
        Me.Label72.TabIndex = 441
        Me.Label72.Text = "(b)    Entertainment allowance under section 16(ii)"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(44, 552)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(280, 18)
        Me.Label73.TabIndex = 440
        Me.Label73.Text = "4.        Less: Deductions under section 16"
        '
        'txtTaxablePreviousEmployer
        '
        Me.txtTaxablePreviousEmployer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxablePreviousEmployer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxablePreviousEmployer.Location = New System.Drawing.Point(1093, 190)
        Me.txtTaxablePreviousEmployer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTaxablePreviousEmployer.Name = "txtTaxablePreviousEmployer"
        Me.txtTaxablePreviousEmployer.Size = New System.Drawing.Size(126, 23)
        Me.txtTaxablePreviousEmployer.TabIndex = 4
        Me.txtTaxablePreviousEmployer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(93, 199)
        Me.Label69.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(464, 18)
        Me.Label69.TabIndex = 436
        Me.Label69.Text = "(e)    Reported total amount of salary received from other employer(s)"
        '
        'txtCurrEmployerSalaryAfterUnderSec10Ded
        '
        Me.txtCurrEmployerSalaryAfterUnderSec10Ded.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtCurrEmployerSalaryAfterUnderSec10Ded.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCurrEmployerSalaryAfterUnderSec10Ded.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrEmployerSalaryAfterUnderSec10Ded.Location = New System.Drawing.Point(1093, 521)
        Me.txtCurrEmployerSalaryAfterUnderSec10Ded.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCurrEmployerSalaryAfterUnderSec10Ded.Name = "txtCurrEmployerSalaryAfterUnderSec10Ded"
        Me.txtCurrEmployerSalaryAfterUnderSec10Ded.ReadOnly = True
        Me.txtCurrEmployerSalaryAfterUnderSec10Ded.Size = New System.Drawing.Size(126, 23)
        Me.txtCurrEmployerSalaryAfterUnderSec10Ded.TabIndex = 13
        Me.txtCurrEmployerSalaryAfterUnderSec10Ded.TabStop = False
        Me.txtCurrEmployerSalaryAfterUnderSec10Ded.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(44, 530)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(477, 18)
        Me.Label68.TabIndex = 434
        Me.Label68.Text = "3.        Total amount of salary received from current employer [1(d)-2(h)]"
        '
        'txtDeduction10
        '
        Me.txtDeduction10.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDeduction10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeduction10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeduction10.Location = New System.Drawing.Point(1093, 495)
        Me.txtDeduction10.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDeduction10.Name = "txtDeduction10"
        Me.txtDeduction10.ReadOnly = True
        Me.txtDeduction10.Size = New System.Drawing.Size(126, 23)
        Me.txtDeduction10.TabIndex = 12
        Me.txtDeduction10.TabStop = False
        Me.txtDeduction10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'sprSection10
        '
        Me.sprSection10.About = "3.0.2004.2005"
        Me.sprSection10.AccessibleDescription = "sprSection10, Sheet1, Row 0, Column 0, "
        Me.sprSection10.BackColor = System.Drawing.Color.Transparent
        Me.sprSection10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprSection10.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprSection10.Location = New System.Drawing.Point(100, 389)
        Me.sprSection10.Margin = New System.Windows.Forms.Padding(4)
        Me.sprSection10.Name = "sprSection10"
        Me.sprSection10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprSection10.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSection10_Sheet1})
        Me.sprSection10.Size = New System.Drawing.Size(659, 88)
        Me.sprSection10.TabIndex = 10
        TipAppearance17.BackColor = System.Drawing.SystemColors.Info
        TipAppearance17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance17.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprSection10.TextTipAppearance = TipAppearance17
        Me.sprSection10.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprSection10.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'sprSection10_Sheet1
        '
        Me.sprSection10_Sheet1.Reset()
        Me.sprSection10_Sheet1.SheetName = "Sheet1"
        Me.sprSection10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSection10_Sheet1.ColumnCount = 3
        Me.sprSection10_Sheet1.RowCount = 5
        Me.sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Section / Clause"
        Me.sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Allowance"
        Me.sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprSection10_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Rs."
        Me.sprSection10_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprSection10_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprSection10_Sheet1.ColumnHeader.Rows.Get(0).Height = 22.0!
        Me.sprSection10_Sheet1.Columns.Get(0).CellType = TextCellType31
        Me.sprSection10_Sheet1.Columns.Get(0).Label = "Section / Clause"
        Me.sprSection10_Sheet1.Columns.Get(0).Width = 88.0!
        TextCellType32.MaxLength = 500
        TextCellType32.Multiline = True
        TextCellType32.WordWrap = True
        Me.sprSection10_Sheet1.Columns.Get(1).CellType = TextCellType32
        Me.sprSection10_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSection10_Sheet1.Columns.Get(1).Label = "Allowance"
        Me.sprSection10_Sheet1.Columns.Get(1).Width = 247.0!
        NumberCellType23.DecimalPlaces = 0
        NumberCellType23.MaximumValue = 99999999999999.0R
        NumberCellType23.MinimumValue = -99999999999999.0R
        Me.sprSection10_Sheet1.Columns.Get(2).CellType = NumberCellType23
        Me.sprSection10_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSection10_Sheet1.Columns.Get(2).Label = "Rs."
        Me.sprSection10_Sheet1.Columns.Get(2).Width = 101.0!
        Me.sprSection10_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprSection10_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprSection10_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprSection10_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprSection10_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprSection10_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprSection10_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(44, 221)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(347, 18)
        Me.Label67.TabIndex = 429
        Me.Label67.Text = "2.          Less: Allowance to the extent exempt u/s 10"
        '
        'txtTotalGrossSalary
        '
        Me.txtTotalGrossSalary.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalGrossSalary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalGrossSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalGrossSalary.Location = New System.Drawing.Point(1093, 164)
        Me.txtTotalGrossSalary.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalGrossSalary.Name = "txtTotalGrossSalary"
        Me.txtTotalGrossSalary.ReadOnly = True
        Me.txtTotalGrossSalary.Size = New System.Drawing.Size(126, 23)
        Me.txtTotalGrossSalary.TabIndex = 3
        Me.txtTotalGrossSalary.TabStop = False
        Me.txtTotalGrossSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSalaryC
        '
        Me.txtSalaryC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalaryC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalaryC.Location = New System.Drawing.Point(952, 140)
        Me.txtSalaryC.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSalaryC.Name = "txtSalaryC"
        Me.txtSalaryC.Size = New System.Drawing.Size(126, 23)
        Me.txtSalaryC.TabIndex = 2
        Me.txtSalaryC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSalaryB
        '
        Me.txtSalaryB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalaryB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalaryB.Location = New System.Drawing.Point(952, 114)
        Me.txtSalaryB.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSalaryB.Name = "txtSalaryB"
        Me.txtSalaryB.Size = New System.Drawing.Size(126, 23)
        Me.txtSalaryB.TabIndex = 1
        Me.txtSalaryB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label66
        '
        Me.Label66.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label66.Location = New System.Drawing.Point(1087, 33)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(1, 676)
        Me.Label66.TabIndex = 425
        Me.Label66.Text = "Label66"
        '
        'Label65
        '
        Me.Label65.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label65.Location = New System.Drawing.Point(943, 34)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(1, 676)
        Me.Label65.TabIndex = 424
        Me.Label65.Text = "Label65"
        '
        'Label64
        '
        Me.Label64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label64.Location = New System.Drawing.Point(799, 34)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(1, 676)
        Me.Label64.TabIndex = 423
        Me.Label64.Text = "Label64"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label62.Location = New System.Drawing.Point(95, 174)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(74, 17)
        Me.Label62.TabIndex = 422
        Me.Label62.Text = "(d)    Total"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(93, 148)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(612, 18)
        Me.Label63.TabIndex = 421
        Me.Label63.Text = "(c)    Profits in lieu of salary under section 17(3) (as per Form No.12BA, wher" &
    "ever applicable)"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(93, 122)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(596, 18)
        Me.Label61.TabIndex = 420
        Me.Label61.Text = "(b)    Value of perquisites under section 17(2) (as per Form No. 12BA,wherever a" &
    "pplicable)"
        '
        'txtSalaryA
        '
        Me.txtSalaryA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalaryA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalaryA.Location = New System.Drawing.Point(952, 88)
        Me.txtSalaryA.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSalaryA.Name = "txtSalaryA"
        Me.txtSalaryA.Size = New System.Drawing.Size(126, 23)
        Me.txtSalaryA.TabIndex = 0
        Me.txtSalaryA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(93, 97)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(373, 18)
        Me.Label60.TabIndex = 403
        Me.Label60.Text = "(a)    Salary as per provisions contained in section 17(1)"
        '
        'Label59
        '
        Me.Label59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(27, 52)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(1199, 1)
        Me.Label59.TabIndex = 402
        Me.Label59.Text = "Label59"
        '
        'Label58
        '
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(27, 31)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(1199, 1)
        Me.Label58.TabIndex = 401
        Me.Label58.Text = "Label58"
        '
        'Label57
        '
        Me.Label57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label57.Location = New System.Drawing.Point(1225, 6)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(1, 704)
        Me.Label57.TabIndex = 400
        Me.Label57.Text = "Label57"
        '
        'Label56
        '
        Me.Label56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label56.Location = New System.Drawing.Point(25, 6)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(1, 704)
        Me.Label56.TabIndex = 399
        Me.Label56.Text = "Label56"
        '
        'Label55
        '
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(27, 6)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(1199, 1)
        Me.Label55.TabIndex = 398
        Me.Label55.Text = "Label55"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(44, 76)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(147, 18)
        Me.Label54.TabIndex = 397
        Me.Label54.Text = "1.          Gross Salary"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(44, 32)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(472, 18)
        Me.Label53.TabIndex = 396
        Me.Label53.Text = "Details of Salary paid and any other income and tax deducted."
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(601, 9)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(141, 18)
        Me.Label51.TabIndex = 395
        Me.Label51.Text = "Part B (Annexure)"
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.BackColor = System.Drawing.Color.Transparent
        Me.TabPage5.Controls.Add(Me.Label130)
        Me.TabPage5.Controls.Add(Me.Label87)
        Me.TabPage5.Controls.Add(Me.Label91)
        Me.TabPage5.Controls.Add(Me.Label129)
        Me.TabPage5.Controls.Add(Me.Label127)
        Me.TabPage5.Controls.Add(Me.Label128)
        Me.TabPage5.Controls.Add(Me.txtOtherChapVIAQualifying)
        Me.TabPage5.Controls.Add(Me.txtOtherChapVIAGross)
        Me.TabPage5.Controls.Add(Me.Label126)
        Me.TabPage5.Controls.Add(Me.txtOtherChapVIADeductible)
        Me.TabPage5.Controls.Add(Me.txt80TTADeductible)
        Me.TabPage5.Controls.Add(Me.txt80TTAQualifying)
        Me.TabPage5.Controls.Add(Me.txt80TTAGross)
        Me.TabPage5.Controls.Add(Me.Label124)
        Me.TabPage5.Controls.Add(Me.txt80GDeductible)
        Me.TabPage5.Controls.Add(Me.txt80GQualifying)
        Me.TabPage5.Controls.Add(Me.txt80GGross)
        Me.TabPage5.Controls.Add(Me.Label123)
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
    End Sub
End Class
