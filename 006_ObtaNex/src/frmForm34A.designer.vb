Partial Class frmForm34A
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm34A))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtRegister = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.mskDate1 = New System.Windows.Forms.MaskedTextBox()
        Me.txtPlace1 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtDate18 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtConsideration18 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtNameAdd18 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtPertOfProp18 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtDesignation = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtPerticularsOfProp = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtStampDuity = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtFulValue = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtNameOfTranc = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtOtherMode = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtTrancefer = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtDistribution2 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtDistribution1 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtSuccession = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtGift = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtOnDistribution = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtPerticulars = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtCostOfAcq = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.sprPerticular9 = New FarPoint.Win.Spread.FpSpread()
        Me.sprPerticular9_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtPropHeld = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtTranceferor = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtNatureOfApplicant = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtNatureOfDoc = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.sprPerticular6 = New FarPoint.Win.Spread.FpSpread()
        Me.sprPerticular6_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtNameAddCompany = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtNameAddFirm = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNoAssessment = New System.Windows.Forms.TextBox()
        Me.txtAssessmentMade = New System.Windows.Forms.TextBox()
        Me.txtFatherName = New System.Windows.Forms.TextBox()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.txtAdd = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtAssessingOfficer = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.sprPerticular9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPerticular9_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPerticular6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPerticular6_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblAssesseeNo)
        Me.Panel2.Controls.Add(Me.lblFY)
        Me.Panel2.Controls.Add(Me.Label60)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.btnPrint)
        Me.Panel2.Controls.Add(Me.btnPreview)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(992, 61)
        Me.Panel2.TabIndex = 2
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(246, 6)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 32
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(102, 4)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(77, 16)
        Me.lblFY.TabIndex = 31
        Me.lblFY.Text = "2014-2015"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(3, 4)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(94, 16)
        Me.Label60.TabIndex = 29
        Me.Label60.Text = "Financial Year"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtTop)
        Me.GroupBox2.Controls.Add(Me.txtLeft)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.Label59)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(777, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(128, 37)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(96, 13)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(25, 21)
        Me.txtTop.TabIndex = 1
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(36, 13)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(27, 21)
        Me.txtLeft.TabIndex = 0
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(68, 15)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(26, 13)
        Me.Label58.TabIndex = 11
        Me.Label58.Text = "Top"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(12, 16)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(25, 13)
        Me.Label59.TabIndex = 10
        Me.Label59.Text = "Left"
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(645, 1)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(64, 25)
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(573, 1)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(71, 25)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(710, 1)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(61, 25)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(509, 1)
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
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(166, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(456, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Application for a certificate under section 230A(1) of the Income -tax Act, 1961"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(343, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "FORM NO. 34A"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(355, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "[See rule 44A]"
        '
        'Panel1
        '
        Me.Panel1.AllowDrop = True
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.mskDate)
        Me.Panel1.Controls.Add(Me.Label52)
        Me.Panel1.Controls.Add(Me.txtRegister)
        Me.Panel1.Controls.Add(Me.Label51)
        Me.Panel1.Controls.Add(Me.Label50)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Me.Label48)
        Me.Panel1.Controls.Add(Me.Label47)
        Me.Panel1.Controls.Add(Me.Label46)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.Label57)
        Me.Panel1.Controls.Add(Me.mskDate1)
        Me.Panel1.Controls.Add(Me.txtPlace1)
        Me.Panel1.Controls.Add(Me.Label61)
        Me.Panel1.Controls.Add(Me.Label44)
        Me.Panel1.Controls.Add(Me.txtDate18)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.txtConsideration18)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.txtNameAdd18)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.txtPertOfProp18)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.txtDesignation)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.txtPerticularsOfProp)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.txtStampDuity)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.txtFulValue)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.txtNameOfTranc)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.txtOtherMode)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.txtTrancefer)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.txtDistribution2)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.txtDistribution1)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.txtSuccession)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.txtGift)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.txtOnDistribution)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.txtPerticulars)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.txtCostOfAcq)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.txtDate)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.sprPerticular9)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.txtPropHeld)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.txtTranceferor)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.txtNatureOfApplicant)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.txtNatureOfDoc)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.sprPerticular6)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtNameAddCompany)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.txtNameAddFirm)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtNoAssessment)
        Me.Panel1.Controls.Add(Me.txtAssessmentMade)
        Me.Panel1.Controls.Add(Me.txtFatherName)
        Me.Panel1.Controls.Add(Me.txtStatus)
        Me.Panel1.Controls.Add(Me.txtAdd)
        Me.Panel1.Controls.Add(Me.txtName)
        Me.Panel1.Controls.Add(Me.txtAssessingOfficer)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 61)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(992, 622)
        Me.Panel1.TabIndex = 1
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate.Location = New System.Drawing.Point(525, 2063)
        Me.mskDate.Mask = "##/##/####"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(145, 21)
        Me.mskDate.TabIndex = 37
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Location = New System.Drawing.Point(24, 2148)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(873, 48)
        Me.Label52.TabIndex = 135
        Me.Label52.Text = resources.GetString("Label52.Text")
        '
        'txtRegister
        '
        Me.txtRegister.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegister.Location = New System.Drawing.Point(27, 2043)
        Me.txtRegister.Name = "txtRegister"
        Me.txtRegister.Size = New System.Drawing.Size(298, 21)
        Me.txtRegister.TabIndex = 36
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(24, 2083)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(854, 64)
        Me.Label51.TabIndex = 133
        Me.Label51.Text = resources.GetString("Label51.Text")
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Location = New System.Drawing.Point(24, 2067)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(495, 16)
        Me.Label50.TabIndex = 132
        Me.Label50.Text = "1.The abovementioned applicant has been assessed/is assessable * by me up to"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Location = New System.Drawing.Point(24, 2010)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(180, 32)
        Me.Label49.TabIndex = 131
        Me.Label49.Text = "To" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The Registrar/Sub-Registrar,"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(20, 1829)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(44, 15)
        Me.Label48.TabIndex = 130
        Me.Label48.Text = "Notes"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(4, 1829)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(918, 176)
        Me.Label47.TabIndex = 129
        Me.Label47.Text = resources.GetString("Label47.Text")
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(744, 1839)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(65, 16)
        Me.Label46.TabIndex = 128
        Me.Label46.Text = "Signature"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(735, 1803)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(96, 16)
        Me.Label45.TabIndex = 127
        Me.Label45.Text = "Yours faithfully,"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(42, 1781)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(43, 16)
        Me.Label57.TabIndex = 126
        Me.Label57.Text = "Place"
        '
        'mskDate1
        '
        Me.mskDate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate1.Location = New System.Drawing.Point(109, 1805)
        Me.mskDate1.Mask = "##/##/####"
        Me.mskDate1.Name = "mskDate1"
        Me.mskDate1.Size = New System.Drawing.Size(145, 21)
        Me.mskDate1.TabIndex = 35
        '
        'txtPlace1
        '
        Me.txtPlace1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace1.Location = New System.Drawing.Point(109, 1779)
        Me.txtPlace1.Name = "txtPlace1"
        Me.txtPlace1.Size = New System.Drawing.Size(145, 21)
        Me.txtPlace1.TabIndex = 34
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(42, 1803)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(37, 16)
        Me.Label61.TabIndex = 125
        Me.Label61.Text = "Date"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(15, 1757)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(730, 16)
        Me.Label44.TabIndex = 112
        Me.Label44.Text = "I declare that to the best of my knowledge and belief, the information furnished a" & _
            "bove is correct, complete and is truly stated"
        '
        'txtDate18
        '
        Me.txtDate18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate18.Location = New System.Drawing.Point(469, 1720)
        Me.txtDate18.Multiline = True
        Me.txtDate18.Name = "txtDate18"
        Me.txtDate18.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDate18.Size = New System.Drawing.Size(442, 34)
        Me.txtDate18.TabIndex = 33
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(42, 1722)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(409, 32)
        Me.Label43.TabIndex = 110
        Me.Label43.Text = "(iv) date when the transfer deed was registered and designation and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       address of " & _
            "the registering officer"
        '
        'txtConsideration18
        '
        Me.txtConsideration18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsideration18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsideration18.Location = New System.Drawing.Point(469, 1685)
        Me.txtConsideration18.Multiline = True
        Me.txtConsideration18.Name = "txtConsideration18"
        Me.txtConsideration18.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtConsideration18.Size = New System.Drawing.Size(442, 34)
        Me.txtConsideration18.TabIndex = 32
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(42, 1687)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(307, 16)
        Me.Label42.TabIndex = 108
        Me.Label42.Text = "(iii) consideration stated in the instrument of transfer"
        '
        'txtNameAdd18
        '
        Me.txtNameAdd18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameAdd18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameAdd18.Location = New System.Drawing.Point(469, 1650)
        Me.txtNameAdd18.Multiline = True
        Me.txtNameAdd18.Name = "txtNameAdd18"
        Me.txtNameAdd18.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNameAdd18.Size = New System.Drawing.Size(442, 34)
        Me.txtNameAdd18.TabIndex = 31
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(42, 1652)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(289, 16)
        Me.Label41.TabIndex = 106
        Me.Label41.Text = "(ii) name and address of transferee or assignee"
        '
        'txtPertOfProp18
        '
        Me.txtPertOfProp18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPertOfProp18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPertOfProp18.Location = New System.Drawing.Point(469, 1615)
        Me.txtPertOfProp18.Multiline = True
        Me.txtPertOfProp18.Name = "txtPertOfProp18"
        Me.txtPertOfProp18.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPertOfProp18.Size = New System.Drawing.Size(442, 34)
        Me.txtPertOfProp18.TabIndex = 30
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(42, 1617)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(381, 16)
        Me.Label40.TabIndex = 104
        Me.Label40.Text = "(i) particulars of property, i.e., its nature, extent,location and area"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(26, 1584)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(848, 32)
        Me.Label39.TabIndex = 103
        Me.Label39.Text = resources.GetString("Label39.Text")
        '
        'txtDesignation
        '
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesignation.Location = New System.Drawing.Point(469, 1547)
        Me.txtDesignation.Multiline = True
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesignation.Size = New System.Drawing.Size(442, 34)
        Me.txtDesignation.TabIndex = 29
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(26, 1549)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(395, 32)
        Me.Label38.TabIndex = 101
        Me.Label38.Text = "17. Designation and address of the registering officer to whom the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      document h" & _
            "as been/will be presented for registration"
        '
        'txtPerticularsOfProp
        '
        Me.txtPerticularsOfProp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPerticularsOfProp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPerticularsOfProp.Location = New System.Drawing.Point(469, 1512)
        Me.txtPerticularsOfProp.Multiline = True
        Me.txtPerticularsOfProp.Name = "txtPerticularsOfProp"
        Me.txtPerticularsOfProp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPerticularsOfProp.Size = New System.Drawing.Size(442, 34)
        Me.txtPerticularsOfProp.TabIndex = 28
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(26, 1516)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(413, 16)
        Me.Label37.TabIndex = 99
        Me.Label37.Text = "16. Particulars of the property, i.e., its nature, extent,location, area, etc."
        '
        'txtStampDuity
        '
        Me.txtStampDuity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStampDuity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStampDuity.Location = New System.Drawing.Point(469, 1477)
        Me.txtStampDuity.Multiline = True
        Me.txtStampDuity.Name = "txtStampDuity"
        Me.txtStampDuity.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStampDuity.Size = New System.Drawing.Size(442, 34)
        Me.txtStampDuity.TabIndex = 27
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(47, 1481)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(410, 32)
        Me.Label36.TabIndex = 97
        Me.Label36.Text = "(ii) If the transfer is to be without consideration, the value for purposes" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     of stam" & _
            "p duty"
        '
        'txtFulValue
        '
        Me.txtFulValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFulValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFulValue.Location = New System.Drawing.Point(469, 1442)
        Me.txtFulValue.Multiline = True
        Me.txtFulValue.Name = "txtFulValue"
        Me.txtFulValue.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFulValue.Size = New System.Drawing.Size(442, 34)
        Me.txtFulValue.TabIndex = 26
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(26, 1446)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(436, 32)
        Me.Label35.TabIndex = 95
        Me.Label35.Text = "15. (i) Full value of the consideration for which the property or the right, titl" & _
            "e" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "           or interest to or in the property is purported to be transferred"
        '
        'txtNameOfTranc
        '
        Me.txtNameOfTranc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameOfTranc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameOfTranc.Location = New System.Drawing.Point(469, 1407)
        Me.txtNameOfTranc.Multiline = True
        Me.txtNameOfTranc.Name = "txtNameOfTranc"
        Me.txtNameOfTranc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNameOfTranc.Size = New System.Drawing.Size(442, 34)
        Me.txtNameOfTranc.TabIndex = 25
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(26, 1409)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(331, 16)
        Me.Label34.TabIndex = 93
        Me.Label34.Text = "14. Name and address of the transferee, assignee, etc."
        '
        'txtOtherMode
        '
        Me.txtOtherMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherMode.Location = New System.Drawing.Point(469, 1380)
        Me.txtOtherMode.Multiline = True
        Me.txtOtherMode.Name = "txtOtherMode"
        Me.txtOtherMode.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOtherMode.Size = New System.Drawing.Size(442, 26)
        Me.txtOtherMode.TabIndex = 24
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(66, 1380)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(275, 16)
        Me.Label33.TabIndex = 91
        Me.Label33.Text = "(e) any other mode not covered by the above"
        '
        'txtTrancefer
        '
        Me.txtTrancefer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrancefer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrancefer.Location = New System.Drawing.Point(469, 1345)
        Me.txtTrancefer.Multiline = True
        Me.txtTrancefer.Name = "txtTrancefer"
        Me.txtTrancefer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTrancefer.Size = New System.Drawing.Size(442, 34)
        Me.txtTrancefer.TabIndex = 23
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(66, 1345)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(357, 16)
        Me.Label32.TabIndex = 89
        Me.Label32.Text = "(d) under a transfer to a revocable or an irrevocable trust, or"
        '
        'txtDistribution2
        '
        Me.txtDistribution2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDistribution2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistribution2.Location = New System.Drawing.Point(469, 1310)
        Me.txtDistribution2.Multiline = True
        Me.txtDistribution2.Name = "txtDistribution2"
        Me.txtDistribution2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDistribution2.Size = New System.Drawing.Size(442, 34)
        Me.txtDistribution2.TabIndex = 22
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Location = New System.Drawing.Point(66, 1311)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(395, 16)
        Me.Label31.TabIndex = 87
        Me.Label31.Text = "(c) on any distribution of assets on the liquidation of a company, or"
        '
        'txtDistribution1
        '
        Me.txtDistribution1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDistribution1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDistribution1.Location = New System.Drawing.Point(469, 1275)
        Me.txtDistribution1.Multiline = True
        Me.txtDistribution1.Name = "txtDistribution1"
        Me.txtDistribution1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDistribution1.Size = New System.Drawing.Size(442, 34)
        Me.txtDistribution1.TabIndex = 21
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(66, 1277)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(397, 32)
        Me.Label30.TabIndex = 85
        Me.Label30.Text = "(b) on any distribution of assets on the dissolution of a firm, body of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       individua" & _
            "ls or other association of persons, or"
        '
        'txtSuccession
        '
        Me.txtSuccession.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSuccession.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSuccession.Location = New System.Drawing.Point(469, 1240)
        Me.txtSuccession.Multiline = True
        Me.txtSuccession.Name = "txtSuccession"
        Me.txtSuccession.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSuccession.Size = New System.Drawing.Size(442, 34)
        Me.txtSuccession.TabIndex = 20
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(45, 1240)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(302, 16)
        Me.Label29.TabIndex = 83
        Me.Label29.Text = "(iii) (a) by succession, inheritance or devolution, or"
        '
        'txtGift
        '
        Me.txtGift.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGift.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGift.Location = New System.Drawing.Point(469, 1205)
        Me.txtGift.Multiline = True
        Me.txtGift.Name = "txtGift"
        Me.txtGift.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGift.Size = New System.Drawing.Size(442, 34)
        Me.txtGift.TabIndex = 19
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(45, 1207)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(126, 16)
        Me.Label28.TabIndex = 81
        Me.Label28.Text = "(ii) under a gift or will"
        '
        'txtOnDistribution
        '
        Me.txtOnDistribution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOnDistribution.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOnDistribution.Location = New System.Drawing.Point(469, 1172)
        Me.txtOnDistribution.Multiline = True
        Me.txtOnDistribution.Name = "txtOnDistribution"
        Me.txtOnDistribution.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOnDistribution.Size = New System.Drawing.Size(442, 32)
        Me.txtOnDistribution.TabIndex = 18
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(45, 1174)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(421, 32)
        Me.Label27.TabIndex = 79
        Me.Label27.Text = "(i) on any distribution of assets on the total or partial partition of a Hindu" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     undivided " & _
            "family"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(26, 1139)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(860, 32)
        Me.Label26.TabIndex = 78
        Me.Label26.Text = "13. If the property or part thereof was acquired under any of the following modes" & _
            " of acquisition, the particular mode of acquisition applicable to the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      applicant should be indicated :"
        '
        'txtPerticulars
        '
        Me.txtPerticulars.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPerticulars.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPerticulars.Location = New System.Drawing.Point(469, 1104)
        Me.txtPerticulars.Multiline = True
        Me.txtPerticulars.Name = "txtPerticulars"
        Me.txtPerticulars.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPerticulars.Size = New System.Drawing.Size(442, 32)
        Me.txtPerticulars.TabIndex = 17
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(26, 1104)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(434, 32)
        Me.Label25.TabIndex = 76
        Me.Label25.Text = "12. Particulars of the source or sources from which the cost of acquisition " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      or construc" & _
            "tion was met"
        '
        'txtCostOfAcq
        '
        Me.txtCostOfAcq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCostOfAcq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCostOfAcq.Location = New System.Drawing.Point(469, 1069)
        Me.txtCostOfAcq.Multiline = True
        Me.txtCostOfAcq.Name = "txtCostOfAcq"
        Me.txtCostOfAcq.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCostOfAcq.Size = New System.Drawing.Size(442, 32)
        Me.txtCostOfAcq.TabIndex = 16
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(26, 1071)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(445, 32)
        Me.Label23.TabIndex = 74
        Me.Label23.Text = "11.Cost of acquisition of the property. If the property was constructed by the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      applicant" & _
            ", cost of acquisition of the land and the cost of construction"
        '
        'txtDate
        '
        Me.txtDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Location = New System.Drawing.Point(469, 1034)
        Me.txtDate.Multiline = True
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDate.Size = New System.Drawing.Size(442, 32)
        Me.txtDate.TabIndex = 15
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(26, 1036)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(310, 32)
        Me.Label24.TabIndex = 72
        Me.Label24.Text = "10. Date on which the right, title or interest to or in the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      property concerned was acquired"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(26, 1017)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(537, 16)
        Me.Label22.TabIndex = 70
        Me.Label22.Text = "[Particulars should be given in a separate sheet if there is more than one such b" & _
            "eneficiary]"
        '
        'sprPerticular9
        '
        Me.sprPerticular9.About = "3.0.2004.2005"
        Me.sprPerticular9.AccessibleDescription = "sprPerticular9, Sheet1, Row 0, Column 0, the Excess Profits Tax Act, 1940"
        Me.sprPerticular9.BackColor = System.Drawing.SystemColors.Control
        Me.sprPerticular9.EditModeReplace = True
        Me.sprPerticular9.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprPerticular9.Location = New System.Drawing.Point(56, 916)
        Me.sprPerticular9.Name = "sprPerticular9"
        Me.sprPerticular9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPerticular9.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPerticular9_Sheet1})
        Me.sprPerticular9.Size = New System.Drawing.Size(855, 99)
        Me.sprPerticular9.TabIndex = 14
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPerticular9.TextTipAppearance = TipAppearance1
        '
        'sprPerticular9_Sheet1
        '
        Me.sprPerticular9_Sheet1.Reset()
        Me.sprPerticular9_Sheet1.SheetName = "Sheet1"
        Me.sprPerticular9_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPerticular9_Sheet1.ColumnCount = 3
        Me.sprPerticular9_Sheet1.RowCount = 7
        Me.sprPerticular9_Sheet1.Cells.Get(0, 0).Value = "the Excess Profits Tax Act, 1940"
        Me.sprPerticular9_Sheet1.Cells.Get(1, 0).Value = "the Business Profits Tax Act, 1947"
        Me.sprPerticular9_Sheet1.Cells.Get(2, 0).Value = "the Indian Income-tax Act, 1922"
        Me.sprPerticular9_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPerticular9_Sheet1.Cells.Get(3, 0).Value = "the Income-tax Act, 1961"
        Me.sprPerticular9_Sheet1.Cells.Get(4, 0).Value = "the Wealth-tax Act, 1957"
        Me.sprPerticular9_Sheet1.Cells.Get(5, 0).Value = "the Expenditure-tax Act, 1987"
        Me.sprPerticular9_Sheet1.Cells.Get(6, 0).Value = "the Gift-tax Act, 1958"
        Me.sprPerticular9_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.sprPerticular9_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "C.A.P. /Asst. Year"
        Me.sprPerticular9_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Amount Rs."
        Me.sprPerticular9_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPerticular9_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPerticular9_Sheet1.Columns.Get(0).Label = " "
        Me.sprPerticular9_Sheet1.Columns.Get(0).Locked = True
        Me.sprPerticular9_Sheet1.Columns.Get(0).Width = 333.0!
        Me.sprPerticular9_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprPerticular9_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprPerticular9_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerticular9_Sheet1.Columns.Get(1).Label = "C.A.P. /Asst. Year"
        Me.sprPerticular9_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPerticular9_Sheet1.Columns.Get(1).Width = 239.0!
        Me.sprPerticular9_Sheet1.Columns.Get(2).CellType = NumberCellType1
        Me.sprPerticular9_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprPerticular9_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPerticular9_Sheet1.Columns.Get(2).Label = "Amount Rs."
        Me.sprPerticular9_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPerticular9_Sheet1.Columns.Get(2).Width = 227.0!
        Me.sprPerticular9_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprPerticular9_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPerticular9_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPerticular9_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPerticular9_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPerticular9_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPerticular9_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(26, 882)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(839, 32)
        Me.Label21.TabIndex = 68
        Me.Label21.Text = resources.GetString("Label21.Text")
        '
        'txtPropHeld
        '
        Me.txtPropHeld.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPropHeld.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPropHeld.Location = New System.Drawing.Point(469, 829)
        Me.txtPropHeld.Multiline = True
        Me.txtPropHeld.Name = "txtPropHeld"
        Me.txtPropHeld.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPropHeld.Size = New System.Drawing.Size(442, 32)
        Me.txtPropHeld.TabIndex = 13
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(38, 831)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(431, 48)
        Me.Label20.TabIndex = 66
        Me.Label20.Text = resources.GetString("Label20.Text")
        '
        'txtTranceferor
        '
        Me.txtTranceferor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTranceferor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTranceferor.Location = New System.Drawing.Point(469, 779)
        Me.txtTranceferor.Multiline = True
        Me.txtTranceferor.Name = "txtTranceferor"
        Me.txtTranceferor.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTranceferor.Size = New System.Drawing.Size(442, 32)
        Me.txtTranceferor.TabIndex = 12
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(26, 781)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(437, 64)
        Me.Label19.TabIndex = 64
        Me.Label19.Text = resources.GetString("Label19.Text")
        '
        'txtNatureOfApplicant
        '
        Me.txtNatureOfApplicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNatureOfApplicant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatureOfApplicant.Location = New System.Drawing.Point(469, 745)
        Me.txtNatureOfApplicant.Multiline = True
        Me.txtNatureOfApplicant.Name = "txtNatureOfApplicant"
        Me.txtNatureOfApplicant.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNatureOfApplicant.Size = New System.Drawing.Size(442, 32)
        Me.txtNatureOfApplicant.TabIndex = 11
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(38, 747)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(381, 32)
        Me.Label18.TabIndex = 62
        Me.Label18.Text = "(ii) Nature of applicant's right, title or interest to or in the property " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      purported to " & _
            "be transferred, assigned,limited or extinguished"
        '
        'txtNatureOfDoc
        '
        Me.txtNatureOfDoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNatureOfDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNatureOfDoc.Location = New System.Drawing.Point(469, 709)
        Me.txtNatureOfDoc.Multiline = True
        Me.txtNatureOfDoc.Name = "txtNatureOfDoc"
        Me.txtNatureOfDoc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNatureOfDoc.Size = New System.Drawing.Size(442, 32)
        Me.txtNatureOfDoc.TabIndex = 10
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(26, 711)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(362, 32)
        Me.Label17.TabIndex = 60
        Me.Label17.Text = "7. (i) Nature of the document, i.e., whether a deed of sale,gift, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         settlement, lea" & _
            "se, etc., proposed to be registered"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(26, 673)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(849, 32)
        Me.Label16.TabIndex = 59
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'sprPerticular6
        '
        Me.sprPerticular6.About = "3.0.2004.2005"
        Me.sprPerticular6.AccessibleDescription = "sprPerticular6, Sheet1, Row 0, Column 0, the Excess Profits Tax Act, 1940"
        Me.sprPerticular6.BackColor = System.Drawing.Color.Transparent
        Me.sprPerticular6.EditModeReplace = True
        Me.sprPerticular6.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprPerticular6.Location = New System.Drawing.Point(56, 572)
        Me.sprPerticular6.Name = "sprPerticular6"
        Me.sprPerticular6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPerticular6.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPerticular6_Sheet1})
        Me.sprPerticular6.Size = New System.Drawing.Size(855, 99)
        Me.sprPerticular6.TabIndex = 9
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPerticular6.TextTipAppearance = TipAppearance2
        '
        'sprPerticular6_Sheet1
        '
        Me.sprPerticular6_Sheet1.Reset()
        Me.sprPerticular6_Sheet1.SheetName = "Sheet1"
        Me.sprPerticular6_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPerticular6_Sheet1.ColumnCount = 3
        Me.sprPerticular6_Sheet1.RowCount = 7
        Me.sprPerticular6_Sheet1.Cells.Get(0, 0).Value = "the Excess Profits Tax Act, 1940"
        Me.sprPerticular6_Sheet1.Cells.Get(1, 0).Value = "the Business Profits Tax Act, 1947"
        Me.sprPerticular6_Sheet1.Cells.Get(2, 0).Value = "the Indian Income-tax Act, 1922"
        Me.sprPerticular6_Sheet1.Cells.Get(3, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprPerticular6_Sheet1.Cells.Get(3, 0).Value = "the Income-tax Act, 1961"
        Me.sprPerticular6_Sheet1.Cells.Get(4, 0).Value = "the Wealth-tax Act, 1957"
        Me.sprPerticular6_Sheet1.Cells.Get(5, 0).Value = "the Expenditure-tax Act, 1987"
        Me.sprPerticular6_Sheet1.Cells.Get(6, 0).Value = "the Gift-tax Act, 1958"
        Me.sprPerticular6_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.sprPerticular6_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "C.A.P. /Asst. Year"
        Me.sprPerticular6_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Amount Rs."
        Me.sprPerticular6_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPerticular6_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPerticular6_Sheet1.Columns.Get(0).Label = " "
        Me.sprPerticular6_Sheet1.Columns.Get(0).Locked = True
        Me.sprPerticular6_Sheet1.Columns.Get(0).Width = 333.0!
        Me.sprPerticular6_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprPerticular6_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprPerticular6_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprPerticular6_Sheet1.Columns.Get(1).Label = "C.A.P. /Asst. Year"
        Me.sprPerticular6_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPerticular6_Sheet1.Columns.Get(1).Width = 239.0!
        Me.sprPerticular6_Sheet1.Columns.Get(2).CellType = NumberCellType2
        Me.sprPerticular6_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.sprPerticular6_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprPerticular6_Sheet1.Columns.Get(2).Label = "Amount Rs."
        Me.sprPerticular6_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprPerticular6_Sheet1.Columns.Get(2).Width = 227.0!
        Me.sprPerticular6_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprPerticular6_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprPerticular6_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprPerticular6_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPerticular6_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPerticular6_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPerticular6_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPerticular6_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPerticular6_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(26, 555)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(442, 16)
        Me.Label15.TabIndex = 57
        Me.Label15.Text = "6. Particulars of existing tax liability as on the date of the application under-"
        '
        'txtNameAddCompany
        '
        Me.txtNameAddCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameAddCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameAddCompany.Location = New System.Drawing.Point(469, 488)
        Me.txtNameAddCompany.Multiline = True
        Me.txtNameAddCompany.Name = "txtNameAddCompany"
        Me.txtNameAddCompany.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNameAddCompany.Size = New System.Drawing.Size(442, 40)
        Me.txtNameAddCompany.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(38, 488)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(379, 64)
        Me.Label14.TabIndex = 55
        Me.Label14.Text = resources.GetString("Label14.Text")
        '
        'txtNameAddFirm
        '
        Me.txtNameAddFirm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameAddFirm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameAddFirm.Location = New System.Drawing.Point(469, 407)
        Me.txtNameAddFirm.Multiline = True
        Me.txtNameAddFirm.Name = "txtNameAddFirm"
        Me.txtNameAddFirm.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNameAddFirm.Size = New System.Drawing.Size(442, 40)
        Me.txtNameAddFirm.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(26, 407)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(403, 80)
        Me.Label13.TabIndex = 53
        Me.Label13.Text = resources.GetString("Label13.Text")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(701, 2214)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(196, 48)
        Me.Label12.TabIndex = 52
        Me.Label12.Text = "Signature" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Designation : Assessing Officer," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ward/District/Circle"
        '
        'txtNoAssessment
        '
        Me.txtNoAssessment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoAssessment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoAssessment.Location = New System.Drawing.Point(469, 323)
        Me.txtNoAssessment.Multiline = True
        Me.txtNoAssessment.Name = "txtNoAssessment"
        Me.txtNoAssessment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNoAssessment.Size = New System.Drawing.Size(442, 40)
        Me.txtNoAssessment.TabIndex = 6
        '
        'txtAssessmentMade
        '
        Me.txtAssessmentMade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAssessmentMade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssessmentMade.Location = New System.Drawing.Point(469, 242)
        Me.txtAssessmentMade.Multiline = True
        Me.txtAssessmentMade.Name = "txtAssessmentMade"
        Me.txtAssessmentMade.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAssessmentMade.Size = New System.Drawing.Size(442, 40)
        Me.txtAssessmentMade.TabIndex = 5
        '
        'txtFatherName
        '
        Me.txtFatherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFatherName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFatherName.Location = New System.Drawing.Point(319, 206)
        Me.txtFatherName.Name = "txtFatherName"
        Me.txtFatherName.Size = New System.Drawing.Size(592, 21)
        Me.txtFatherName.TabIndex = 4
        '
        'txtStatus
        '
        Me.txtStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.Location = New System.Drawing.Point(319, 184)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(213, 21)
        Me.txtStatus.TabIndex = 3
        '
        'txtAdd
        '
        Me.txtAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd.Location = New System.Drawing.Point(319, 146)
        Me.txtAdd.Multiline = True
        Me.txtAdd.Name = "txtAdd"
        Me.txtAdd.Size = New System.Drawing.Size(592, 37)
        Me.txtAdd.TabIndex = 2
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(319, 124)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(592, 21)
        Me.txtName.TabIndex = 1
        '
        'txtAssessingOfficer
        '
        Me.txtAssessingOfficer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAssessingOfficer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssessingOfficer.Location = New System.Drawing.Point(29, 46)
        Me.txtAssessingOfficer.Name = "txtAssessingOfficer"
        Me.txtAssessingOfficer.Size = New System.Drawing.Size(437, 21)
        Me.txtAssessingOfficer.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(26, 186)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(236, 16)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "2. Status (whether individual, HUF, etc.)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(26, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(142, 16)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "The Assessing Officer,"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(26, 244)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(404, 80)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(38, 325)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(391, 80)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(26, 209)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(287, 32)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "3. Name of father (or husband)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    [To be filled in if the applicant is an in" & _
            "dividual]"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(26, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(230, 32)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "1. Full name and address of applicant" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     [in block letters]"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(26, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(643, 48)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Sir," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "I request that a certificate under sub-section (1) of section 230A of the Income-tax" & _
            " Act, 1961, be granted to me." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "I give below the necessary particulars :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(26, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "To"
        '
        'frmForm34A
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 683)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmForm34A"
        Me.Text = "Form No.34A"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprPerticular9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPerticular9_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPerticular6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprPerticular6_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
