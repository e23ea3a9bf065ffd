Partial Class frmForm36New
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm36New))
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtTop = New System.Windows.Forms.TextBox
        Me.txtLeft = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.lblAssesseeNo = New System.Windows.Forms.Label
        Me.lblFY = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.cboRespondentState = New System.Windows.Forms.ComboBox
        Me.cboAppellantState = New System.Windows.Forms.ComboBox
        Me.txtRespondentDesignation = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.txtAppellantDesignation = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.txtRespondentEmail = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtRespondentPhoneMobile = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtRespondentPincode = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtRespondentAddress = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtRespondentTAN = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtRespondentPAN = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtRespondentName = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtAppellantEmail = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtAppellantPhoneMobile = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtAppellantPincode = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtAppellantAddress = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtAppellantTAN = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtAppellantPAN = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtAppellantName = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtRespondent = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtAppellant = New System.Windows.Forms.TextBox
        Me.txtAppealDate = New System.Windows.Forms.TextBox
        Me.txtAppealNo = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTribunal = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.mskAppealDateOfService = New System.Windows.Forms.MaskedTextBox
        Me.mskAppealDateOfOrder = New System.Windows.Forms.MaskedTextBox
        Me.txtAmtDisputOtherAmtDisputed = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtAmtDisputAmtOfPenaltyDisputed = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtAmtDisputTotalAmtOfPenaltyImposed = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtAmtDisputAmtDisputedInAppeal = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtAmtDisputTotalAmtAddOrDisallow = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtAmtDisputTotalIncomeComputedByAO = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtSectionOrgOrderPassed = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtAppealStateDistrictOfAO = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtAppealITAuthPassingOrder = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtAppealSectionOrderPassed = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtAppealTotalIncomeDeclared = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtAYInConnectionWithAppeal = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtChallanAmt2 = New System.Windows.Forms.TextBox
        Me.txtChallanNo2 = New System.Windows.Forms.TextBox
        Me.mskDateOfPayment2 = New System.Windows.Forms.MaskedTextBox
        Me.txtBSRCode2 = New System.Windows.Forms.TextBox
        Me.txtChallanAmt1 = New System.Windows.Forms.TextBox
        Me.txtChallanNo1 = New System.Windows.Forms.TextBox
        Me.mskDateOfPayment1 = New System.Windows.Forms.MaskedTextBox
        Me.txtBSRCode1 = New System.Windows.Forms.TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.cboDelayInFiling = New System.Windows.Forms.ComboBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtTotalTaxEffect = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtTaxEffect3 = New System.Windows.Forms.TextBox
        Me.txtGroundsOfAppeal3 = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.txtTaxEffect2 = New System.Windows.Forms.TextBox
        Me.txtGroundsOfAppeal2 = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtTaxEffect1 = New System.Windows.Forms.TextBox
        Me.txtGroundsOfAppeal1 = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.mskVerificationDate = New System.Windows.Forms.MaskedTextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.txtPlace = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.txtAuthRepresentativeDesignation = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.txtNameOfAuthRepresentative = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.txtSignatoryDesignation = New System.Windows.Forms.TextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.txtSignatoryName = New System.Windows.Forms.TextBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label74 = New System.Windows.Forms.Label
        Me.pnlMain.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.GroupBox4)
        Me.pnlMain.Controls.Add(Me.btnPrint)
        Me.pnlMain.Controls.Add(Me.btnClose)
        Me.pnlMain.Controls.Add(Me.btnPreview)
        Me.pnlMain.Controls.Add(Me.btnSave)
        Me.pnlMain.Controls.Add(Me.Label3)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.Label106)
        Me.pnlMain.Controls.Add(Me.lblAssesseeNo)
        Me.pnlMain.Controls.Add(Me.lblFY)
        Me.pnlMain.Controls.Add(Me.Label2)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(984, 67)
        Me.pnlMain.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.txtTop)
        Me.GroupBox4.Controls.Add(Me.txtLeft)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(10, 27)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(184, 37)
        Me.GroupBox4.TabIndex = 123
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(133, 13)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(46, 21)
        Me.txtTop.TabIndex = 1
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(47, 13)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(41, 21)
        Me.txtLeft.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(98, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Top"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Left"
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(749, 5)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(58, 25)
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(808, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(63, 25)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(676, 5)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 25)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(612, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(297, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(287, 16)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "Form of appeal to the Appellate Tribunal"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(380, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 16)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "[See rule 47(1)]"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(377, 5)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(107, 20)
        Me.Label106.TabIndex = 111
        Me.Label106.Text = "Form No. 36"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(190, 11)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 14
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(107, 9)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(77, 16)
        Me.lblFY.TabIndex = 13
        Me.lblFY.Text = "2014-2015"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Financial Year"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 67)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 634)
        Me.Panel2.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(984, 634)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.cboRespondentState)
        Me.TabPage1.Controls.Add(Me.cboAppellantState)
        Me.TabPage1.Controls.Add(Me.txtRespondentDesignation)
        Me.TabPage1.Controls.Add(Me.Label66)
        Me.TabPage1.Controls.Add(Me.txtAppellantDesignation)
        Me.TabPage1.Controls.Add(Me.Label65)
        Me.TabPage1.Controls.Add(Me.txtRespondentEmail)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txtRespondentPhoneMobile)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.txtRespondentPincode)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.txtRespondentAddress)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.txtRespondentTAN)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.txtRespondentPAN)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.txtRespondentName)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.txtAppellantEmail)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.txtAppellantPhoneMobile)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.txtAppellantPincode)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.txtAppellantAddress)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.txtAppellantTAN)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.txtAppellantPAN)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.txtAppellantName)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.txtRespondent)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtAppellant)
        Me.TabPage1.Controls.Add(Me.txtAppealDate)
        Me.TabPage1.Controls.Add(Me.txtAppealNo)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtTribunal)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(976, 605)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Basic Information"
        '
        'cboRespondentState
        '
        Me.cboRespondentState.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboRespondentState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRespondentState.DropDownWidth = 300
        Me.cboRespondentState.FormattingEnabled = True
        Me.cboRespondentState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA"})
        Me.cboRespondentState.Location = New System.Drawing.Point(333, 365)
        Me.cboRespondentState.Name = "cboRespondentState"
        Me.cboRespondentState.Size = New System.Drawing.Size(195, 24)
        Me.cboRespondentState.TabIndex = 19
        '
        'cboAppellantState
        '
        Me.cboAppellantState.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboAppellantState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAppellantState.DropDownWidth = 300
        Me.cboAppellantState.FormattingEnabled = True
        Me.cboAppellantState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA"})
        Me.cboAppellantState.Location = New System.Drawing.Point(333, 198)
        Me.cboAppellantState.Name = "cboAppellantState"
        Me.cboAppellantState.Size = New System.Drawing.Size(195, 24)
        Me.cboAppellantState.TabIndex = 10
        '
        'txtRespondentDesignation
        '
        Me.txtRespondentDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespondentDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespondentDesignation.Location = New System.Drawing.Point(747, 280)
        Me.txtRespondentDesignation.Name = "txtRespondentDesignation"
        Me.txtRespondentDesignation.Size = New System.Drawing.Size(208, 21)
        Me.txtRespondentDesignation.TabIndex = 15
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(623, 282)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(80, 16)
        Me.Label66.TabIndex = 53
        Me.Label66.Text = "Designation"
        '
        'txtAppellantDesignation
        '
        Me.txtAppellantDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppellantDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppellantDesignation.Location = New System.Drawing.Point(748, 114)
        Me.txtAppellantDesignation.Name = "txtAppellantDesignation"
        Me.txtAppellantDesignation.Size = New System.Drawing.Size(208, 21)
        Me.txtAppellantDesignation.TabIndex = 6
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(623, 114)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(80, 16)
        Me.Label65.TabIndex = 51
        Me.Label65.Text = "Designation"
        '
        'txtRespondentEmail
        '
        Me.txtRespondentEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespondentEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespondentEmail.Location = New System.Drawing.Point(747, 390)
        Me.txtRespondentEmail.Name = "txtRespondentEmail"
        Me.txtRespondentEmail.Size = New System.Drawing.Size(208, 21)
        Me.txtRespondentEmail.TabIndex = 22
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(571, 392)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(172, 16)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "Email Address (if available)"
        '
        'txtRespondentPhoneMobile
        '
        Me.txtRespondentPhoneMobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespondentPhoneMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespondentPhoneMobile.Location = New System.Drawing.Point(333, 390)
        Me.txtRespondentPhoneMobile.Name = "txtRespondentPhoneMobile"
        Me.txtRespondentPhoneMobile.Size = New System.Drawing.Size(194, 21)
        Me.txtRespondentPhoneMobile.TabIndex = 21
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(4, 392)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(312, 16)
        Me.Label23.TabIndex = 47
        Me.Label23.Text = "Phone No. with STD code/ Mobile No.  (if available)"
        '
        'txtRespondentPincode
        '
        Me.txtRespondentPincode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespondentPincode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespondentPincode.Location = New System.Drawing.Point(747, 365)
        Me.txtRespondentPincode.MaxLength = 6
        Me.txtRespondentPincode.Name = "txtRespondentPincode"
        Me.txtRespondentPincode.Size = New System.Drawing.Size(208, 21)
        Me.txtRespondentPincode.TabIndex = 20
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(572, 367)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 16)
        Me.Label24.TabIndex = 45
        Me.Label24.Text = "Pin code"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 367)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 16)
        Me.Label25.TabIndex = 43
        Me.Label25.Text = "State"
        '
        'txtRespondentAddress
        '
        Me.txtRespondentAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespondentAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespondentAddress.Location = New System.Drawing.Point(333, 324)
        Me.txtRespondentAddress.Multiline = True
        Me.txtRespondentAddress.Name = "txtRespondentAddress"
        Me.txtRespondentAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRespondentAddress.Size = New System.Drawing.Size(622, 40)
        Me.txtRespondentAddress.TabIndex = 18
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 329)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(234, 16)
        Me.Label26.TabIndex = 41
        Me.Label26.Text = "Complete address for sending notices"
        '
        'txtRespondentTAN
        '
        Me.txtRespondentTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespondentTAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRespondentTAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespondentTAN.Location = New System.Drawing.Point(747, 302)
        Me.txtRespondentTAN.MaxLength = 10
        Me.txtRespondentTAN.Name = "txtRespondentTAN"
        Me.txtRespondentTAN.Size = New System.Drawing.Size(208, 21)
        Me.txtRespondentTAN.TabIndex = 17
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(623, 304)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120, 16)
        Me.Label27.TabIndex = 39
        Me.Label27.Text = "TAN (if applicable)"
        '
        'txtRespondentPAN
        '
        Me.txtRespondentPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespondentPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRespondentPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespondentPAN.Location = New System.Drawing.Point(333, 302)
        Me.txtRespondentPAN.MaxLength = 10
        Me.txtRespondentPAN.Name = "txtRespondentPAN"
        Me.txtRespondentPAN.Size = New System.Drawing.Size(194, 21)
        Me.txtRespondentPAN.TabIndex = 16
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(4, 304)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(112, 16)
        Me.Label28.TabIndex = 37
        Me.Label28.Text = "PAN (if available)"
        '
        'txtRespondentName
        '
        Me.txtRespondentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespondentName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespondentName.Location = New System.Drawing.Point(333, 280)
        Me.txtRespondentName.Name = "txtRespondentName"
        Me.txtRespondentName.Size = New System.Drawing.Size(276, 21)
        Me.txtRespondentName.TabIndex = 14
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(3, 282)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(338, 16)
        Me.Label29.TabIndex = 35
        Me.Label29.Text = "Name or designation of the Respondent (as applicable)"
        '
        'Label21
        '
        Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(-1, 256)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(976, 22)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "Respondent’s Personal Information"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAppellantEmail
        '
        Me.txtAppellantEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppellantEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppellantEmail.Location = New System.Drawing.Point(748, 224)
        Me.txtAppellantEmail.Name = "txtAppellantEmail"
        Me.txtAppellantEmail.Size = New System.Drawing.Size(208, 21)
        Me.txtAppellantEmail.TabIndex = 13
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(572, 226)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(96, 16)
        Me.Label20.TabIndex = 32
        Me.Label20.Text = "Email Address"
        '
        'txtAppellantPhoneMobile
        '
        Me.txtAppellantPhoneMobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppellantPhoneMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppellantPhoneMobile.Location = New System.Drawing.Point(333, 224)
        Me.txtAppellantPhoneMobile.Name = "txtAppellantPhoneMobile"
        Me.txtAppellantPhoneMobile.Size = New System.Drawing.Size(195, 21)
        Me.txtAppellantPhoneMobile.TabIndex = 12
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(5, 226)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(233, 16)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Phone No. with STD code/ Mobile No."
        '
        'txtAppellantPincode
        '
        Me.txtAppellantPincode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppellantPincode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppellantPincode.Location = New System.Drawing.Point(748, 199)
        Me.txtAppellantPincode.MaxLength = 6
        Me.txtAppellantPincode.Name = "txtAppellantPincode"
        Me.txtAppellantPincode.Size = New System.Drawing.Size(208, 21)
        Me.txtAppellantPincode.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(572, 201)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(61, 16)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "Pin code"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 202)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 16)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "State"
        '
        'txtAppellantAddress
        '
        Me.txtAppellantAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppellantAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppellantAddress.Location = New System.Drawing.Point(333, 158)
        Me.txtAppellantAddress.Multiline = True
        Me.txtAppellantAddress.Name = "txtAppellantAddress"
        Me.txtAppellantAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAppellantAddress.Size = New System.Drawing.Size(623, 39)
        Me.txtAppellantAddress.TabIndex = 9
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(4, 163)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(234, 16)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Complete address for sending notices"
        '
        'txtAppellantTAN
        '
        Me.txtAppellantTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppellantTAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAppellantTAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppellantTAN.Location = New System.Drawing.Point(748, 136)
        Me.txtAppellantTAN.MaxLength = 10
        Me.txtAppellantTAN.Name = "txtAppellantTAN"
        Me.txtAppellantTAN.Size = New System.Drawing.Size(208, 21)
        Me.txtAppellantTAN.TabIndex = 8
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(623, 138)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 16)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "TAN (if applicable)"
        '
        'txtAppellantPAN
        '
        Me.txtAppellantPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppellantPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAppellantPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppellantPAN.Location = New System.Drawing.Point(333, 136)
        Me.txtAppellantPAN.MaxLength = 10
        Me.txtAppellantPAN.Name = "txtAppellantPAN"
        Me.txtAppellantPAN.Size = New System.Drawing.Size(195, 21)
        Me.txtAppellantPAN.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(5, 138)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 16)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "PAN (if available)"
        '
        'txtAppellantName
        '
        Me.txtAppellantName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppellantName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppellantName.Location = New System.Drawing.Point(333, 114)
        Me.txtAppellantName.Name = "txtAppellantName"
        Me.txtAppellantName.Size = New System.Drawing.Size(276, 21)
        Me.txtAppellantName.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 116)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(310, 16)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Name /designation of the Appellant (as applicable)"
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(0, 91)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(975, 22)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Appellant’s Personal Information"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(731, 73)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 16)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "RESPONDENT"
        '
        'txtRespondent
        '
        Me.txtRespondent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespondent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespondent.Location = New System.Drawing.Point(623, 50)
        Me.txtRespondent.Name = "txtRespondent"
        Me.txtRespondent.Size = New System.Drawing.Size(335, 21)
        Me.txtRespondent.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(572, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 16)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Versus"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(330, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 16)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "APPELLANT"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(370, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 16)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Of"
        '
        'txtAppellant
        '
        Me.txtAppellant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppellant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppellant.Location = New System.Drawing.Point(231, 50)
        Me.txtAppellant.Name = "txtAppellant"
        Me.txtAppellant.Size = New System.Drawing.Size(335, 21)
        Me.txtAppellant.TabIndex = 3
        '
        'txtAppealDate
        '
        Me.txtAppealDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppealDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppealDate.Location = New System.Drawing.Point(397, 28)
        Me.txtAppealDate.Name = "txtAppealDate"
        Me.txtAppealDate.Size = New System.Drawing.Size(169, 21)
        Me.txtAppealDate.TabIndex = 2
        '
        'txtAppealNo
        '
        Me.txtAppealNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppealNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppealNo.Location = New System.Drawing.Point(231, 28)
        Me.txtAppealNo.Name = "txtAppealNo"
        Me.txtAppealNo.Size = New System.Drawing.Size(133, 21)
        Me.txtAppealNo.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "* Appeal No."
        '
        'txtTribunal
        '
        Me.txtTribunal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTribunal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTribunal.Location = New System.Drawing.Point(231, 6)
        Me.txtTribunal.Name = "txtTribunal"
        Me.txtTribunal.Size = New System.Drawing.Size(727, 21)
        Me.txtTribunal.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(5, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(220, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "In the Income-tax Appellate Tribunal"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.mskAppealDateOfService)
        Me.TabPage3.Controls.Add(Me.mskAppealDateOfOrder)
        Me.TabPage3.Controls.Add(Me.txtAmtDisputOtherAmtDisputed)
        Me.TabPage3.Controls.Add(Me.Label49)
        Me.TabPage3.Controls.Add(Me.Label48)
        Me.TabPage3.Controls.Add(Me.txtAmtDisputAmtOfPenaltyDisputed)
        Me.TabPage3.Controls.Add(Me.Label47)
        Me.TabPage3.Controls.Add(Me.txtAmtDisputTotalAmtOfPenaltyImposed)
        Me.TabPage3.Controls.Add(Me.Label46)
        Me.TabPage3.Controls.Add(Me.Label45)
        Me.TabPage3.Controls.Add(Me.txtAmtDisputAmtDisputedInAppeal)
        Me.TabPage3.Controls.Add(Me.Label44)
        Me.TabPage3.Controls.Add(Me.txtAmtDisputTotalAmtAddOrDisallow)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.txtAmtDisputTotalIncomeComputedByAO)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.txtSectionOrgOrderPassed)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.txtAppealStateDistrictOfAO)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.txtAppealITAuthPassingOrder)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.Label35)
        Me.TabPage3.Controls.Add(Me.txtAppealSectionOrderPassed)
        Me.TabPage3.Controls.Add(Me.Label34)
        Me.TabPage3.Controls.Add(Me.Label33)
        Me.TabPage3.Controls.Add(Me.txtAppealTotalIncomeDeclared)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.txtAYInConnectionWithAppeal)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(976, 605)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Appeal Details"
        '
        'mskAppealDateOfService
        '
        Me.mskAppealDateOfService.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAppealDateOfService.Location = New System.Drawing.Point(629, 139)
        Me.mskAppealDateOfService.Mask = "##/##/####"
        Me.mskAppealDateOfService.Name = "mskAppealDateOfService"
        Me.mskAppealDateOfService.Size = New System.Drawing.Size(117, 21)
        Me.mskAppealDateOfService.TabIndex = 4
        '
        'mskAppealDateOfOrder
        '
        Me.mskAppealDateOfOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAppealDateOfOrder.Location = New System.Drawing.Point(629, 117)
        Me.mskAppealDateOfOrder.Mask = "##/##/####"
        Me.mskAppealDateOfOrder.Name = "mskAppealDateOfOrder"
        Me.mskAppealDateOfOrder.Size = New System.Drawing.Size(117, 21)
        Me.mskAppealDateOfOrder.TabIndex = 3
        '
        'txtAmtDisputOtherAmtDisputed
        '
        Me.txtAmtDisputOtherAmtDisputed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtDisputOtherAmtDisputed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtDisputOtherAmtDisputed.Location = New System.Drawing.Point(629, 435)
        Me.txtAmtDisputOtherAmtDisputed.Name = "txtAmtDisputOtherAmtDisputed"
        Me.txtAmtDisputOtherAmtDisputed.Size = New System.Drawing.Size(326, 21)
        Me.txtAmtDisputOtherAmtDisputed.TabIndex = 13
        Me.txtAmtDisputOtherAmtDisputed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(15, 436)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(602, 19)
        Me.Label49.TabIndex = 111
        Me.Label49.Text = "a. Amount disputed in appeal"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(3, 415)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(244, 16)
        Me.Label48.TabIndex = 110
        Me.Label48.Text = "9. If appeal relates to any other matter: —"
        '
        'txtAmtDisputAmtOfPenaltyDisputed
        '
        Me.txtAmtDisputAmtOfPenaltyDisputed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtDisputAmtOfPenaltyDisputed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtDisputAmtOfPenaltyDisputed.Location = New System.Drawing.Point(629, 387)
        Me.txtAmtDisputAmtOfPenaltyDisputed.Name = "txtAmtDisputAmtOfPenaltyDisputed"
        Me.txtAmtDisputAmtOfPenaltyDisputed.Size = New System.Drawing.Size(326, 21)
        Me.txtAmtDisputAmtOfPenaltyDisputed.TabIndex = 12
        Me.txtAmtDisputAmtOfPenaltyDisputed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(15, 388)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(602, 19)
        Me.Label47.TabIndex = 108
        Me.Label47.Text = "b. Amount of penalty disputed in appeal"
        '
        'txtAmtDisputTotalAmtOfPenaltyImposed
        '
        Me.txtAmtDisputTotalAmtOfPenaltyImposed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtDisputTotalAmtOfPenaltyImposed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtDisputTotalAmtOfPenaltyImposed.Location = New System.Drawing.Point(629, 365)
        Me.txtAmtDisputTotalAmtOfPenaltyImposed.Name = "txtAmtDisputTotalAmtOfPenaltyImposed"
        Me.txtAmtDisputTotalAmtOfPenaltyImposed.Size = New System.Drawing.Size(326, 21)
        Me.txtAmtDisputTotalAmtOfPenaltyImposed.TabIndex = 11
        Me.txtAmtDisputTotalAmtOfPenaltyImposed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(15, 366)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(602, 19)
        Me.Label46.TabIndex = 106
        Me.Label46.Text = "a. Total amount of penalty imposed as per order"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(3, 341)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(215, 16)
        Me.Label45.TabIndex = 104
        Me.Label45.Text = "8. If appeal relates to any penalty:—"
        '
        'txtAmtDisputAmtDisputedInAppeal
        '
        Me.txtAmtDisputAmtDisputedInAppeal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtDisputAmtDisputedInAppeal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtDisputAmtDisputedInAppeal.Location = New System.Drawing.Point(629, 317)
        Me.txtAmtDisputAmtDisputedInAppeal.Name = "txtAmtDisputAmtDisputedInAppeal"
        Me.txtAmtDisputAmtDisputedInAppeal.Size = New System.Drawing.Size(326, 21)
        Me.txtAmtDisputAmtDisputedInAppeal.TabIndex = 10
        Me.txtAmtDisputAmtDisputedInAppeal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(15, 318)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(602, 19)
        Me.Label44.TabIndex = 102
        Me.Label44.Text = "c. Amount disputed in appeal"
        '
        'txtAmtDisputTotalAmtAddOrDisallow
        '
        Me.txtAmtDisputTotalAmtAddOrDisallow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtDisputTotalAmtAddOrDisallow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtDisputTotalAmtAddOrDisallow.Location = New System.Drawing.Point(629, 295)
        Me.txtAmtDisputTotalAmtAddOrDisallow.Name = "txtAmtDisputTotalAmtAddOrDisallow"
        Me.txtAmtDisputTotalAmtAddOrDisallow.Size = New System.Drawing.Size(326, 21)
        Me.txtAmtDisputTotalAmtAddOrDisallow.TabIndex = 9
        Me.txtAmtDisputTotalAmtAddOrDisallow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(15, 296)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(602, 19)
        Me.Label43.TabIndex = 100
        Me.Label43.Text = "b. Total amount of additions or disallowances made in the assessment"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(15, 275)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(602, 19)
        Me.Label42.TabIndex = 99
        Me.Label42.Text = "a. Total income as computed by the Assessing Officer for the assessment year refer" & _
            "red to in item 1"
        '
        'txtAmtDisputTotalIncomeComputedByAO
        '
        Me.txtAmtDisputTotalIncomeComputedByAO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmtDisputTotalIncomeComputedByAO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtDisputTotalIncomeComputedByAO.Location = New System.Drawing.Point(629, 273)
        Me.txtAmtDisputTotalIncomeComputedByAO.Name = "txtAmtDisputTotalIncomeComputedByAO"
        Me.txtAmtDisputTotalIncomeComputedByAO.Size = New System.Drawing.Size(326, 21)
        Me.txtAmtDisputTotalIncomeComputedByAO.TabIndex = 8
        Me.txtAmtDisputTotalIncomeComputedByAO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(3, 254)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(244, 16)
        Me.Label41.TabIndex = 97
        Me.Label41.Text = "7. If appeal relates to any assessment:—"
        '
        'Label40
        '
        Me.Label40.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label40.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(1, 228)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(974, 22)
        Me.Label40.TabIndex = 96
        Me.Label40.Text = "Amounts disputed in appeal"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSectionOrgOrderPassed
        '
        Me.txtSectionOrgOrderPassed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSectionOrgOrderPassed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSectionOrgOrderPassed.Location = New System.Drawing.Point(629, 205)
        Me.txtSectionOrgOrderPassed.Name = "txtSectionOrgOrderPassed"
        Me.txtSectionOrgOrderPassed.Size = New System.Drawing.Size(326, 21)
        Me.txtSectionOrgOrderPassed.TabIndex = 7
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(3, 207)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(402, 16)
        Me.Label39.TabIndex = 94
        Me.Label39.Text = "6. Section and sub-section under which the original order is passed"
        '
        'txtAppealStateDistrictOfAO
        '
        Me.txtAppealStateDistrictOfAO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppealStateDistrictOfAO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppealStateDistrictOfAO.Location = New System.Drawing.Point(629, 183)
        Me.txtAppealStateDistrictOfAO.Name = "txtAppealStateDistrictOfAO"
        Me.txtAppealStateDistrictOfAO.Size = New System.Drawing.Size(326, 21)
        Me.txtAppealStateDistrictOfAO.TabIndex = 6
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(3, 185)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(463, 16)
        Me.Label38.TabIndex = 92
        Me.Label38.Text = "5. The State and District in which the jurisdictional Assessing Officer is locate" & _
            "d"
        '
        'txtAppealITAuthPassingOrder
        '
        Me.txtAppealITAuthPassingOrder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppealITAuthPassingOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppealITAuthPassingOrder.Location = New System.Drawing.Point(629, 161)
        Me.txtAppealITAuthPassingOrder.Name = "txtAppealITAuthPassingOrder"
        Me.txtAppealITAuthPassingOrder.Size = New System.Drawing.Size(326, 21)
        Me.txtAppealITAuthPassingOrder.TabIndex = 5
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(4, 163)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(356, 16)
        Me.Label37.TabIndex = 90
        Me.Label37.Text = "4. Income-tax Authority passing the order appealed against"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(18, 141)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(289, 16)
        Me.Label36.TabIndex = 88
        Me.Label36.Text = "c. Date of service or communication of the order"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(18, 119)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(100, 16)
        Me.Label35.TabIndex = 86
        Me.Label35.Text = "b. Date of order"
        '
        'txtAppealSectionOrderPassed
        '
        Me.txtAppealSectionOrderPassed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppealSectionOrderPassed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppealSectionOrderPassed.Location = New System.Drawing.Point(629, 95)
        Me.txtAppealSectionOrderPassed.Name = "txtAppealSectionOrderPassed"
        Me.txtAppealSectionOrderPassed.Size = New System.Drawing.Size(326, 21)
        Me.txtAppealSectionOrderPassed.TabIndex = 2
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(18, 97)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(356, 16)
        Me.Label34.TabIndex = 84
        Me.Label34.Text = "a. Section and sub-section under which the order is passed"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(5, 75)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(242, 16)
        Me.Label33.TabIndex = 83
        Me.Label33.Text = "3. Details of the order appealed against"
        '
        'txtAppealTotalIncomeDeclared
        '
        Me.txtAppealTotalIncomeDeclared.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppealTotalIncomeDeclared.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppealTotalIncomeDeclared.Location = New System.Drawing.Point(629, 47)
        Me.txtAppealTotalIncomeDeclared.Name = "txtAppealTotalIncomeDeclared"
        Me.txtAppealTotalIncomeDeclared.Size = New System.Drawing.Size(326, 21)
        Me.txtAppealTotalIncomeDeclared.TabIndex = 1
        Me.txtAppealTotalIncomeDeclared.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(5, 49)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(518, 16)
        Me.Label32.TabIndex = 81
        Me.Label32.Text = "2. Total income declared by the assessee for the assessment year referred to in i" & _
            "tem 1"
        '
        'txtAYInConnectionWithAppeal
        '
        Me.txtAYInConnectionWithAppeal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAYInConnectionWithAppeal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAYInConnectionWithAppeal.Location = New System.Drawing.Point(629, 25)
        Me.txtAYInConnectionWithAppeal.Name = "txtAYInConnectionWithAppeal"
        Me.txtAYInConnectionWithAppeal.Size = New System.Drawing.Size(326, 21)
        Me.txtAYInConnectionWithAppeal.TabIndex = 0
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(5, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(405, 16)
        Me.Label31.TabIndex = 79
        Me.Label31.Text = "1. Assessment year in connection with which the appeal is preferred"
        '
        'Label30
        '
        Me.Label30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(0, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(976, 22)
        Me.Label30.TabIndex = 78
        Me.Label30.Text = "Appeal Details"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.txtChallanAmt2)
        Me.TabPage2.Controls.Add(Me.txtChallanNo2)
        Me.TabPage2.Controls.Add(Me.mskDateOfPayment2)
        Me.TabPage2.Controls.Add(Me.txtBSRCode2)
        Me.TabPage2.Controls.Add(Me.txtChallanAmt1)
        Me.TabPage2.Controls.Add(Me.txtChallanNo1)
        Me.TabPage2.Controls.Add(Me.mskDateOfPayment1)
        Me.TabPage2.Controls.Add(Me.txtBSRCode1)
        Me.TabPage2.Controls.Add(Me.Label64)
        Me.TabPage2.Controls.Add(Me.Label63)
        Me.TabPage2.Controls.Add(Me.Label62)
        Me.TabPage2.Controls.Add(Me.Label61)
        Me.TabPage2.Controls.Add(Me.Label60)
        Me.TabPage2.Controls.Add(Me.cboDelayInFiling)
        Me.TabPage2.Controls.Add(Me.Label59)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.txtTotalTaxEffect)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.txtTaxEffect3)
        Me.TabPage2.Controls.Add(Me.txtGroundsOfAppeal3)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.txtTaxEffect2)
        Me.TabPage2.Controls.Add(Me.txtGroundsOfAppeal2)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.txtTaxEffect1)
        Me.TabPage2.Controls.Add(Me.txtGroundsOfAppeal1)
        Me.TabPage2.Controls.Add(Me.Label54)
        Me.TabPage2.Controls.Add(Me.Label53)
        Me.TabPage2.Controls.Add(Me.Label52)
        Me.TabPage2.Controls.Add(Me.Label51)
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(976, 605)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Grounds of Appeal"
        '
        'txtChallanAmt2
        '
        Me.txtChallanAmt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChallanAmt2.Location = New System.Drawing.Point(472, 381)
        Me.txtChallanAmt2.Name = "txtChallanAmt2"
        Me.txtChallanAmt2.Size = New System.Drawing.Size(121, 21)
        Me.txtChallanAmt2.TabIndex = 16
        Me.txtChallanAmt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChallanNo2
        '
        Me.txtChallanNo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChallanNo2.Location = New System.Drawing.Point(327, 381)
        Me.txtChallanNo2.MaxLength = 5
        Me.txtChallanNo2.Name = "txtChallanNo2"
        Me.txtChallanNo2.Size = New System.Drawing.Size(121, 21)
        Me.txtChallanNo2.TabIndex = 15
        '
        'mskDateOfPayment2
        '
        Me.mskDateOfPayment2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateOfPayment2.Location = New System.Drawing.Point(181, 381)
        Me.mskDateOfPayment2.Mask = "##/##/####"
        Me.mskDateOfPayment2.Name = "mskDateOfPayment2"
        Me.mskDateOfPayment2.Size = New System.Drawing.Size(117, 21)
        Me.mskDateOfPayment2.TabIndex = 14
        '
        'txtBSRCode2
        '
        Me.txtBSRCode2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBSRCode2.Location = New System.Drawing.Point(21, 381)
        Me.txtBSRCode2.MaxLength = 7
        Me.txtBSRCode2.Name = "txtBSRCode2"
        Me.txtBSRCode2.Size = New System.Drawing.Size(121, 21)
        Me.txtBSRCode2.TabIndex = 13
        '
        'txtChallanAmt1
        '
        Me.txtChallanAmt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChallanAmt1.Location = New System.Drawing.Point(472, 358)
        Me.txtChallanAmt1.Name = "txtChallanAmt1"
        Me.txtChallanAmt1.Size = New System.Drawing.Size(121, 21)
        Me.txtChallanAmt1.TabIndex = 12
        Me.txtChallanAmt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChallanNo1
        '
        Me.txtChallanNo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChallanNo1.Location = New System.Drawing.Point(327, 358)
        Me.txtChallanNo1.MaxLength = 5
        Me.txtChallanNo1.Name = "txtChallanNo1"
        Me.txtChallanNo1.Size = New System.Drawing.Size(121, 21)
        Me.txtChallanNo1.TabIndex = 11
        '
        'mskDateOfPayment1
        '
        Me.mskDateOfPayment1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDateOfPayment1.Location = New System.Drawing.Point(181, 358)
        Me.mskDateOfPayment1.Mask = "##/##/####"
        Me.mskDateOfPayment1.Name = "mskDateOfPayment1"
        Me.mskDateOfPayment1.Size = New System.Drawing.Size(117, 21)
        Me.mskDateOfPayment1.TabIndex = 10
        '
        'txtBSRCode1
        '
        Me.txtBSRCode1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBSRCode1.Location = New System.Drawing.Point(21, 358)
        Me.txtBSRCode1.MaxLength = 7
        Me.txtBSRCode1.Name = "txtBSRCode1"
        Me.txtBSRCode1.Size = New System.Drawing.Size(121, 21)
        Me.txtBSRCode1.TabIndex = 9
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(503, 340)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(55, 15)
        Me.Label64.TabIndex = 101
        Me.Label64.Text = "Amount"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(362, 340)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(50, 15)
        Me.Label63.TabIndex = 100
        Me.Label63.Text = "Sl. No."
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(186, 340)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(112, 15)
        Me.Label62.TabIndex = 99
        Me.Label62.Text = "Date of Payment"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(50, 340)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(72, 15)
        Me.Label61.TabIndex = 98
        Me.Label61.Text = "BSR Code"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(4, 315)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(196, 16)
        Me.Label60.TabIndex = 97
        Me.Label60.Text = "12. Details of Appeal Fees Paid"
        '
        'cboDelayInFiling
        '
        Me.cboDelayInFiling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDelayInFiling.FormattingEnabled = True
        Me.cboDelayInFiling.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboDelayInFiling.Location = New System.Drawing.Point(803, 285)
        Me.cboDelayInFiling.Name = "cboDelayInFiling"
        Me.cboDelayInFiling.Size = New System.Drawing.Size(101, 24)
        Me.cboDelayInFiling.TabIndex = 8
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(3, 287)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(666, 16)
        Me.Label59.TabIndex = 95
        Me.Label59.Text = "11. Whether there is any delay in filing of appeal (if yes, please attach applicat" & _
            "ion seeking condonation of delay)"
        '
        'Label58
        '
        Me.Label58.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(0, 256)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(976, 22)
        Me.Label58.TabIndex = 94
        Me.Label58.Text = "Appeal Filing Details"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotalTaxEffect
        '
        Me.txtTotalTaxEffect.Location = New System.Drawing.Point(532, 227)
        Me.txtTotalTaxEffect.Name = "txtTotalTaxEffect"
        Me.txtTotalTaxEffect.Size = New System.Drawing.Size(162, 22)
        Me.txtTotalTaxEffect.TabIndex = 6
        Me.txtTotalTaxEffect.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(50, 230)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(184, 16)
        Me.Label57.TabIndex = 92
        Me.Label57.Text = "Total tax effect (see note)"
        '
        'txtTaxEffect3
        '
        Me.txtTaxEffect3.Location = New System.Drawing.Point(532, 166)
        Me.txtTaxEffect3.Name = "txtTaxEffect3"
        Me.txtTaxEffect3.Size = New System.Drawing.Size(162, 22)
        Me.txtTaxEffect3.TabIndex = 5
        Me.txtTaxEffect3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGroundsOfAppeal3
        '
        Me.txtGroundsOfAppeal3.Location = New System.Drawing.Point(53, 168)
        Me.txtGroundsOfAppeal3.Multiline = True
        Me.txtGroundsOfAppeal3.Name = "txtGroundsOfAppeal3"
        Me.txtGroundsOfAppeal3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGroundsOfAppeal3.Size = New System.Drawing.Size(442, 52)
        Me.txtGroundsOfAppeal3.TabIndex = 4
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(34, 166)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(18, 16)
        Me.Label56.TabIndex = 89
        Me.Label56.Text = "3."
        '
        'txtTaxEffect2
        '
        Me.txtTaxEffect2.Location = New System.Drawing.Point(531, 115)
        Me.txtTaxEffect2.Name = "txtTaxEffect2"
        Me.txtTaxEffect2.Size = New System.Drawing.Size(163, 22)
        Me.txtTaxEffect2.TabIndex = 3
        Me.txtTaxEffect2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGroundsOfAppeal2
        '
        Me.txtGroundsOfAppeal2.Location = New System.Drawing.Point(53, 115)
        Me.txtGroundsOfAppeal2.Multiline = True
        Me.txtGroundsOfAppeal2.Name = "txtGroundsOfAppeal2"
        Me.txtGroundsOfAppeal2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGroundsOfAppeal2.Size = New System.Drawing.Size(442, 52)
        Me.txtGroundsOfAppeal2.TabIndex = 2
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(34, 117)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(18, 16)
        Me.Label55.TabIndex = 86
        Me.Label55.Text = "2."
        '
        'txtTaxEffect1
        '
        Me.txtTaxEffect1.Location = New System.Drawing.Point(532, 60)
        Me.txtTaxEffect1.Name = "txtTaxEffect1"
        Me.txtTaxEffect1.Size = New System.Drawing.Size(162, 22)
        Me.txtTaxEffect1.TabIndex = 1
        Me.txtTaxEffect1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGroundsOfAppeal1
        '
        Me.txtGroundsOfAppeal1.Location = New System.Drawing.Point(53, 60)
        Me.txtGroundsOfAppeal1.Multiline = True
        Me.txtGroundsOfAppeal1.Name = "txtGroundsOfAppeal1"
        Me.txtGroundsOfAppeal1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGroundsOfAppeal1.Size = New System.Drawing.Size(442, 52)
        Me.txtGroundsOfAppeal1.TabIndex = 0
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(34, 60)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(18, 16)
        Me.Label54.TabIndex = 83
        Me.Label54.Text = "1."
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(526, 34)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(383, 16)
        Me.Label53.TabIndex = 82
        Me.Label53.Text = "Tax effect relating to each ground of appeal (see note)"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(34, 35)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(137, 16)
        Me.Label52.TabIndex = 81
        Me.Label52.Text = "Grounds of Appeal"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(3, 34)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(25, 16)
        Me.Label51.TabIndex = 80
        Me.Label51.Text = "10."
        '
        'Label50
        '
        Me.Label50.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label50.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(0, 1)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(976, 22)
        Me.Label50.TabIndex = 79
        Me.Label50.Text = "Grounds of Appeal"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.mskVerificationDate)
        Me.TabPage4.Controls.Add(Me.Label73)
        Me.TabPage4.Controls.Add(Me.txtPlace)
        Me.TabPage4.Controls.Add(Me.Label72)
        Me.TabPage4.Controls.Add(Me.txtAuthRepresentativeDesignation)
        Me.TabPage4.Controls.Add(Me.Label71)
        Me.TabPage4.Controls.Add(Me.txtNameOfAuthRepresentative)
        Me.TabPage4.Controls.Add(Me.Label70)
        Me.TabPage4.Controls.Add(Me.txtSignatoryDesignation)
        Me.TabPage4.Controls.Add(Me.Label69)
        Me.TabPage4.Controls.Add(Me.txtSignatoryName)
        Me.TabPage4.Controls.Add(Me.Label68)
        Me.TabPage4.Controls.Add(Me.Label67)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(976, 605)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Verification"
        '
        'mskVerificationDate
        '
        Me.mskVerificationDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskVerificationDate.Location = New System.Drawing.Point(295, 180)
        Me.mskVerificationDate.Mask = "##/##/####"
        Me.mskVerificationDate.Name = "mskVerificationDate"
        Me.mskVerificationDate.Size = New System.Drawing.Size(117, 21)
        Me.mskVerificationDate.TabIndex = 5
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(4, 182)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(40, 16)
        Me.Label73.TabIndex = 106
        Me.Label73.Text = "Date:"
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(295, 158)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(117, 21)
        Me.txtPlace.TabIndex = 4
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(4, 160)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(49, 16)
        Me.Label72.TabIndex = 104
        Me.Label72.Text = "Place :"
        '
        'txtAuthRepresentativeDesignation
        '
        Me.txtAuthRepresentativeDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAuthRepresentativeDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAuthRepresentativeDesignation.Location = New System.Drawing.Point(295, 107)
        Me.txtAuthRepresentativeDesignation.Name = "txtAuthRepresentativeDesignation"
        Me.txtAuthRepresentativeDesignation.Size = New System.Drawing.Size(292, 21)
        Me.txtAuthRepresentativeDesignation.TabIndex = 3
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(3, 109)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(80, 16)
        Me.Label71.TabIndex = 102
        Me.Label71.Text = "Designation"
        '
        'txtNameOfAuthRepresentative
        '
        Me.txtNameOfAuthRepresentative.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameOfAuthRepresentative.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameOfAuthRepresentative.Location = New System.Drawing.Point(295, 85)
        Me.txtNameOfAuthRepresentative.Name = "txtNameOfAuthRepresentative"
        Me.txtNameOfAuthRepresentative.Size = New System.Drawing.Size(292, 21)
        Me.txtNameOfAuthRepresentative.TabIndex = 2
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(4, 87)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(263, 16)
        Me.Label70.TabIndex = 100
        Me.Label70.Text = "Name of Authorised Representative (if any)"
        '
        'txtSignatoryDesignation
        '
        Me.txtSignatoryDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSignatoryDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSignatoryDesignation.Location = New System.Drawing.Point(295, 53)
        Me.txtSignatoryDesignation.Name = "txtSignatoryDesignation"
        Me.txtSignatoryDesignation.ReadOnly = True
        Me.txtSignatoryDesignation.Size = New System.Drawing.Size(292, 21)
        Me.txtSignatoryDesignation.TabIndex = 1
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(4, 53)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(80, 16)
        Me.Label69.TabIndex = 98
        Me.Label69.Text = "Designation"
        '
        'txtSignatoryName
        '
        Me.txtSignatoryName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSignatoryName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSignatoryName.Location = New System.Drawing.Point(295, 31)
        Me.txtSignatoryName.Name = "txtSignatoryName"
        Me.txtSignatoryName.ReadOnly = True
        Me.txtSignatoryName.Size = New System.Drawing.Size(292, 21)
        Me.txtSignatoryName.TabIndex = 0
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(4, 31)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(105, 16)
        Me.Label68.TabIndex = 96
        Me.Label68.Text = "Signatory Name"
        '
        'Label67
        '
        Me.Label67.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label67.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label67.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(0, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(976, 22)
        Me.Label67.TabIndex = 95
        Me.Label67.Text = "Verification"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.Label74)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(976, 605)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Notes"
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Location = New System.Drawing.Point(4, 10)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(915, 1311)
        Me.Label74.TabIndex = 0
        Me.Label74.Text = resources.GetString("Label74.Text")
        '
        'frmForm36New
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 701)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmForm36New"
        Me.Text = "Form No. 36 - Form of Appeal to the Appellate Tribunal"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
