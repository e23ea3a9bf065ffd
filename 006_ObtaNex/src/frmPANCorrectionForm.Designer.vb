Partial Class frmPANCorrectionForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPANCorrectionForm))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkViewOldForm = New System.Windows.Forms.CheckBox()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnOnlineForm = New System.Windows.Forms.Button()
        Me.lblID = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.btnInstruction = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDeleteForm = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.cboPendingPAN = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblSelect = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkTransgender = New System.Windows.Forms.CheckBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtAadharName = New System.Windows.Forms.TextBox()
        Me.btnFillFromMaster = New System.Windows.Forms.Button()
        Me.chkMotherName = New System.Windows.Forms.CheckBox()
        Me.chkFatherName = New System.Windows.Forms.CheckBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtMotherMiddleName = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtMotherFirstName = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtMotherLastName = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNoOfDoc = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.mskVerifyDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtPLACE = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtCapacity = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.chk12 = New System.Windows.Forms.CheckBox()
        Me.txtPAN3 = New System.Windows.Forms.TextBox()
        Me.txtPAN2 = New System.Windows.Forms.TextBox()
        Me.txtPAN1 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtAADHAARnumber = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtemailID = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtSTDCode = New System.Windows.Forms.TextBox()
        Me.txtCountryCode = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtOffPIN = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtOffDist = New System.Windows.Forms.TextBox()
        Me.txtRoad = New System.Windows.Forms.TextBox()
        Me.txtOffFlat = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtCountry = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtOffTaluka = New System.Windows.Forms.TextBox()
        Me.txtOffPremises = New System.Windows.Forms.TextBox()
        Me.txtOffName = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnFillFromAI = New System.Windows.Forms.Button()
        Me.optCommAddr2 = New System.Windows.Forms.RadioButton()
        Me.optCommAddr1 = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkSexFemale = New System.Windows.Forms.CheckBox()
        Me.chkSexMale = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.mskDOB = New System.Windows.Forms.MaskedTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtFatherMiddleName = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtFatherFirstName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtFatherLastName = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtCardName = New System.Windows.Forms.TextBox()
        Me.txtMiddleName = New System.Windows.Forms.TextBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkPrefix4 = New System.Windows.Forms.CheckBox()
        Me.chkPrefix3 = New System.Windows.Forms.CheckBox()
        Me.chkPrefix2 = New System.Windows.Forms.CheckBox()
        Me.chkPrefix1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chk10 = New System.Windows.Forms.CheckBox()
        Me.chk11 = New System.Windows.Forms.CheckBox()
        Me.chk8 = New System.Windows.Forms.CheckBox()
        Me.chk9 = New System.Windows.Forms.CheckBox()
        Me.chk7 = New System.Windows.Forms.CheckBox()
        Me.chk5 = New System.Windows.Forms.CheckBox()
        Me.chk6 = New System.Windows.Forms.CheckBox()
        Me.chk4 = New System.Windows.Forms.CheckBox()
        Me.chk3 = New System.Windows.Forms.CheckBox()
        Me.chk2 = New System.Windows.Forms.CheckBox()
        Me.chk1 = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkViewOldForm)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.btnNew)
        Me.Panel1.Controls.Add(Me.btnOnlineForm)
        Me.Panel1.Controls.Add(Me.lblID)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.txtPAN)
        Me.Panel1.Controls.Add(Me.btnInstruction)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnDeleteForm)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.cboPendingPAN)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblSelect)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1038, 84)
        Me.Panel1.TabIndex = 0
        '
        'chkViewOldForm
        '
        Me.chkViewOldForm.AutoSize = True
        Me.chkViewOldForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkViewOldForm.ForeColor = System.Drawing.Color.Maroon
        Me.chkViewOldForm.Location = New System.Drawing.Point(772, 58)
        Me.chkViewOldForm.Name = "chkViewOldForm"
        Me.chkViewOldForm.Size = New System.Drawing.Size(149, 17)
        Me.chkViewOldForm.TabIndex = 12
        Me.chkViewOldForm.Text = "View Old Format Form"
        Me.chkViewOldForm.UseVisualStyleBackColor = True
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(731, 16)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 427
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.Transparent
        Me.btnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = CType(resources.GetObject("btnNew.Image"), System.Drawing.Image)
        Me.btnNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNew.Location = New System.Drawing.Point(6, 54)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(63, 25)
        Me.btnNew.TabIndex = 4
        Me.btnNew.Text = "&New "
        Me.btnNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'btnOnlineForm
        '
        Me.btnOnlineForm.BackColor = System.Drawing.Color.Transparent
        Me.btnOnlineForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOnlineForm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOnlineForm.Image = CType(resources.GetObject("btnOnlineForm.Image"), System.Drawing.Image)
        Me.btnOnlineForm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOnlineForm.Location = New System.Drawing.Point(362, 54)
        Me.btnOnlineForm.Name = "btnOnlineForm"
        Me.btnOnlineForm.Size = New System.Drawing.Size(92, 25)
        Me.btnOnlineForm.TabIndex = 9
        Me.btnOnlineForm.Text = "&Online Form"
        Me.btnOnlineForm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOnlineForm.UseVisualStyleBackColor = False
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(745, 52)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(18, 13)
        Me.lblID.TabIndex = 426
        Me.lblID.Text = "ID"
        Me.lblID.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(668, 54)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(64, 25)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(117, 4)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(77, 16)
        Me.lblFY.TabIndex = 424
        Me.lblFY.Text = "2014-2015"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(5, 4)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(99, 15)
        Me.Label60.TabIndex = 423
        Me.Label60.Text = "Financial Year"
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN.Location = New System.Drawing.Point(609, 28)
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(123, 21)
        Me.txtPAN.TabIndex = 3
        '
        'btnInstruction
        '
        Me.btnInstruction.BackColor = System.Drawing.Color.Transparent
        Me.btnInstruction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnInstruction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInstruction.Image = CType(resources.GetObject("btnInstruction.Image"), System.Drawing.Image)
        Me.btnInstruction.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInstruction.Location = New System.Drawing.Point(456, 54)
        Me.btnInstruction.Name = "btnInstruction"
        Me.btnInstruction.Size = New System.Drawing.Size(210, 25)
        Me.btnInstruction.TabIndex = 10
        Me.btnInstruction.Text = "Instruction For Online PAN Correction"
        Me.btnInstruction.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnInstruction.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTop)
        Me.GroupBox1.Controls.Add(Me.txtLeft)
        Me.GroupBox1.Controls.Add(Me.Label106)
        Me.GroupBox1.Controls.Add(Me.Label107)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(774, -3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(210, 44)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Margin  (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(118, 19)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(39, 21)
        Me.txtTop.TabIndex = 1
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(41, 19)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(38, 21)
        Me.txtLeft.TabIndex = 0
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(84, 19)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(28, 15)
        Me.Label106.TabIndex = 2
        Me.Label106.Text = "Top"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(7, 19)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(27, 15)
        Me.Label107.TabIndex = 0
        Me.Label107.Text = "Left"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(70, 54)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 25)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnDeleteForm
        '
        Me.btnDeleteForm.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteForm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteForm.Image = CType(resources.GetObject("btnDeleteForm.Image"), System.Drawing.Image)
        Me.btnDeleteForm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteForm.Location = New System.Drawing.Point(270, 54)
        Me.btnDeleteForm.Name = "btnDeleteForm"
        Me.btnDeleteForm.Size = New System.Drawing.Size(90, 26)
        Me.btnDeleteForm.TabIndex = 8
        Me.btnDeleteForm.Text = "&Delete Form"
        Me.btnDeleteForm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteForm.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(208, 54)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(60, 26)
        Me.btnPrint.TabIndex = 7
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
        Me.btnPreview.Location = New System.Drawing.Point(135, 54)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(71, 26)
        Me.btnPreview.TabIndex = 6
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'cboPendingPAN
        '
        Me.cboPendingPAN.BackColor = System.Drawing.Color.White
        Me.cboPendingPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPendingPAN.FormattingEnabled = True
        Me.cboPendingPAN.Location = New System.Drawing.Point(120, 28)
        Me.cboPendingPAN.Name = "cboPendingPAN"
        Me.cboPendingPAN.Size = New System.Drawing.Size(432, 23)
        Me.cboPendingPAN.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(567, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "PAN"
        '
        'lblSelect
        '
        Me.lblSelect.AutoSize = True
        Me.lblSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelect.Location = New System.Drawing.Point(3, 29)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(105, 16)
        Me.lblSelect.TabIndex = 0
        Me.lblSelect.Text = "Saved Form List"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(222, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(503, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Request For New PAN Card Or/ And Changes Or Correction in PAN Data"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.chkTransgender)
        Me.Panel2.Controls.Add(Me.Label52)
        Me.Panel2.Controls.Add(Me.txtAadharName)
        Me.Panel2.Controls.Add(Me.btnFillFromMaster)
        Me.Panel2.Controls.Add(Me.chkMotherName)
        Me.Panel2.Controls.Add(Me.chkFatherName)
        Me.Panel2.Controls.Add(Me.Label51)
        Me.Panel2.Controls.Add(Me.Label50)
        Me.Panel2.Controls.Add(Me.txtMotherMiddleName)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Controls.Add(Me.txtMotherFirstName)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.txtMotherLastName)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtNoOfDoc)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.cboState)
        Me.Panel2.Controls.Add(Me.mskVerifyDate)
        Me.Panel2.Controls.Add(Me.txtPLACE)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.txtCapacity)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Controls.Add(Me.txtName)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.chk12)
        Me.Panel2.Controls.Add(Me.txtPAN3)
        Me.Panel2.Controls.Add(Me.txtPAN2)
        Me.Panel2.Controls.Add(Me.txtPAN1)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.txtAADHAARnumber)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.txtemailID)
        Me.Panel2.Controls.Add(Me.txtPhone)
        Me.Panel2.Controls.Add(Me.txtSTDCode)
        Me.Panel2.Controls.Add(Me.txtCountryCode)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.txtOffPIN)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.txtOffDist)
        Me.Panel2.Controls.Add(Me.txtRoad)
        Me.Panel2.Controls.Add(Me.txtOffFlat)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.txtCountry)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.txtOffTaluka)
        Me.Panel2.Controls.Add(Me.txtOffPremises)
        Me.Panel2.Controls.Add(Me.txtOffName)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.btnFillFromAI)
        Me.Panel2.Controls.Add(Me.optCommAddr2)
        Me.Panel2.Controls.Add(Me.optCommAddr1)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.chkSexFemale)
        Me.Panel2.Controls.Add(Me.chkSexMale)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.mskDOB)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.txtFatherMiddleName)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.txtFatherFirstName)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtFatherLastName)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txtCardName)
        Me.Panel2.Controls.Add(Me.txtMiddleName)
        Me.Panel2.Controls.Add(Me.txtFirstName)
        Me.Panel2.Controls.Add(Me.txtLastName)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.chkPrefix4)
        Me.Panel2.Controls.Add(Me.chkPrefix3)
        Me.Panel2.Controls.Add(Me.chkPrefix2)
        Me.Panel2.Controls.Add(Me.chkPrefix1)
        Me.Panel2.Controls.Add(Me.CheckBox12)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.chk10)
        Me.Panel2.Controls.Add(Me.chk11)
        Me.Panel2.Controls.Add(Me.chk8)
        Me.Panel2.Controls.Add(Me.chk9)
        Me.Panel2.Controls.Add(Me.chk7)
        Me.Panel2.Controls.Add(Me.chk5)
        Me.Panel2.Controls.Add(Me.chk6)
        Me.Panel2.Controls.Add(Me.chk4)
        Me.Panel2.Controls.Add(Me.chk3)
        Me.Panel2.Controls.Add(Me.chk2)
        Me.Panel2.Controls.Add(Me.chk1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 84)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1038, 649)
        Me.Panel2.TabIndex = 0
        '
        'chkTransgender
        '
        Me.chkTransgender.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkTransgender.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkTransgender.Location = New System.Drawing.Point(652, 257)
        Me.chkTransgender.Name = "chkTransgender"
        Me.chkTransgender.Size = New System.Drawing.Size(112, 17)
        Me.chkTransgender.TabIndex = 109
        Me.chkTransgender.Text = "Transgender"
        Me.chkTransgender.UseVisualStyleBackColor = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(46, 554)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(218, 16)
        Me.Label52.TabIndex = 108
        Me.Label52.Text = "Name as per AADHAAR letter/card"
        '
        'txtAadharName
        '
        Me.txtAadharName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAadharName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAadharName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAadharName.Location = New System.Drawing.Point(287, 552)
        Me.txtAadharName.MaxLength = 1000
        Me.txtAadharName.Name = "txtAadharName"
        Me.txtAadharName.Size = New System.Drawing.Size(527, 21)
        Me.txtAadharName.TabIndex = 46
        '
        'btnFillFromMaster
        '
        Me.btnFillFromMaster.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnFillFromMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromMaster.Location = New System.Drawing.Point(806, 0)
        Me.btnFillFromMaster.Name = "btnFillFromMaster"
        Me.btnFillFromMaster.Size = New System.Drawing.Size(135, 26)
        Me.btnFillFromMaster.TabIndex = 104
        Me.btnFillFromMaster.Text = "Fill From Master"
        Me.btnFillFromMaster.UseVisualStyleBackColor = False
        '
        'chkMotherName
        '
        Me.chkMotherName.AutoSize = True
        Me.chkMotherName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkMotherName.Location = New System.Drawing.Point(806, 204)
        Me.chkMotherName.Name = "chkMotherName"
        Me.chkMotherName.Size = New System.Drawing.Size(115, 20)
        Me.chkMotherName.TabIndex = 17
        Me.chkMotherName.Text = "Mother's Name"
        Me.chkMotherName.UseVisualStyleBackColor = True
        '
        'chkFatherName
        '
        Me.chkFatherName.AutoSize = True
        Me.chkFatherName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFatherName.Location = New System.Drawing.Point(667, 204)
        Me.chkFatherName.Name = "chkFatherName"
        Me.chkFatherName.Size = New System.Drawing.Size(112, 20)
        Me.chkFatherName.TabIndex = 16
        Me.chkFatherName.Text = "Father's Name"
        Me.chkFatherName.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(49, 208)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(454, 13)
        Me.Label51.TabIndex = 103
        Me.Label51.Text = "(In case no option is provided then PAN card will be issued with father's name)"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(49, 189)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(607, 13)
        Me.Label50.TabIndex = 102
        Me.Label50.Text = "Select the name of either father or mother which you may like to be printed on PA" & _
    "N card (Select one only)"
        '
        'txtMotherMiddleName
        '
        Me.txtMotherMiddleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMotherMiddleName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMotherMiddleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMotherMiddleName.Location = New System.Drawing.Point(808, 167)
        Me.txtMotherMiddleName.MaxLength = 25
        Me.txtMotherMiddleName.Name = "txtMotherMiddleName"
        Me.txtMotherMiddleName.Size = New System.Drawing.Size(176, 21)
        Me.txtMotherMiddleName.TabIndex = 15
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(719, 169)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(89, 16)
        Me.Label49.TabIndex = 100
        Me.Label49.Text = "Middle Name"
        '
        'txtMotherFirstName
        '
        Me.txtMotherFirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMotherFirstName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMotherFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMotherFirstName.Location = New System.Drawing.Point(535, 167)
        Me.txtMotherFirstName.MaxLength = 27
        Me.txtMotherFirstName.Name = "txtMotherFirstName"
        Me.txtMotherFirstName.Size = New System.Drawing.Size(172, 21)
        Me.txtMotherFirstName.TabIndex = 14
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(462, 167)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(73, 16)
        Me.Label48.TabIndex = 98
        Me.Label48.Text = "First Name"
        '
        'txtMotherLastName
        '
        Me.txtMotherLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMotherLastName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMotherLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMotherLastName.Location = New System.Drawing.Point(182, 165)
        Me.txtMotherLastName.MaxLength = 26
        Me.txtMotherLastName.Name = "txtMotherLastName"
        Me.txtMotherLastName.Size = New System.Drawing.Size(274, 21)
        Me.txtMotherLastName.TabIndex = 13
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(49, 167)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(133, 16)
        Me.Label47.TabIndex = 96
        Me.Label47.Text = "Last Name/Sir Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(49, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 13)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "Mother's Name (optional)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(49, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(463, 13)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "Father's Name (Mandatory. Even married women should fill in father's name only)"
        '
        'txtNoOfDoc
        '
        Me.txtNoOfDoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoOfDoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNoOfDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoOfDoc.Location = New System.Drawing.Point(767, 681)
        Me.txtNoOfDoc.MaxLength = 57
        Me.txtNoOfDoc.Name = "txtNoOfDoc"
        Me.txtNoOfDoc.Size = New System.Drawing.Size(217, 21)
        Me.txtNoOfDoc.TabIndex = 57
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(48, 633)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(935, 22)
        Me.Label39.TabIndex = 84
        Me.Label39.Text = "  Verification"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboState
        '
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.FormattingEnabled = True
        Me.cboState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL"})
        Me.cboState.Location = New System.Drawing.Point(238, 450)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(218, 23)
        Me.cboState.TabIndex = 36
        '
        'mskVerifyDate
        '
        Me.mskVerifyDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskVerifyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskVerifyDate.Location = New System.Drawing.Point(355, 725)
        Me.mskVerifyDate.Mask = "##/##/####"
        Me.mskVerifyDate.Name = "mskVerifyDate"
        Me.mskVerifyDate.Size = New System.Drawing.Size(100, 21)
        Me.mskVerifyDate.TabIndex = 56
        '
        'txtPLACE
        '
        Me.txtPLACE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPLACE.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPLACE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPLACE.Location = New System.Drawing.Point(98, 725)
        Me.txtPLACE.MaxLength = 50
        Me.txtPLACE.Name = "txtPLACE"
        Me.txtPLACE.Size = New System.Drawing.Size(177, 21)
        Me.txtPLACE.TabIndex = 55
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(45, 728)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(43, 16)
        Me.Label46.TabIndex = 93
        Me.Label46.Text = "Place"
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Location = New System.Drawing.Point(48, 703)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(935, 20)
        Me.Label45.TabIndex = 92
        Me.Label45.Text = "(number of documents) in support of proposed changes/corrections."
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(48, 683)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(935, 19)
        Me.Label44.TabIndex = 90
        Me.Label44.Text = "do hereby declare that what is stated above is true to the best of my/our informa" & _
    "tion and belief. I have enclosed"
        '
        'txtCapacity
        '
        Me.txtCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapacity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCapacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCapacity.Location = New System.Drawing.Point(767, 658)
        Me.txtCapacity.MaxLength = 57
        Me.txtCapacity.Name = "txtCapacity"
        Me.txtCapacity.Size = New System.Drawing.Size(216, 21)
        Me.txtCapacity.TabIndex = 54
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(576, 658)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(192, 20)
        Me.Label43.TabIndex = 88
        Me.Label43.Text = ", the applicant, in the capacity of"
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(62, 657)
        Me.txtName.MaxLength = 57
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(502, 21)
        Me.txtName.TabIndex = 53
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(48, 658)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(935, 22)
        Me.Label42.TabIndex = 86
        Me.Label42.Text = "I"
        '
        'chk12
        '
        Me.chk12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk12.Location = New System.Drawing.Point(11, 635)
        Me.chk12.Name = "chk12"
        Me.chk12.Size = New System.Drawing.Size(40, 20)
        Me.chk12.TabIndex = 50
        Me.chk12.Text = "12."
        Me.chk12.UseVisualStyleBackColor = True
        '
        'txtPAN3
        '
        Me.txtPAN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPAN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN3.Location = New System.Drawing.Point(860, 607)
        Me.txtPAN3.MaxLength = 10
        Me.txtPAN3.Name = "txtPAN3"
        Me.txtPAN3.Size = New System.Drawing.Size(109, 21)
        Me.txtPAN3.TabIndex = 52
        '
        'txtPAN2
        '
        Me.txtPAN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPAN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN2.Location = New System.Drawing.Point(680, 607)
        Me.txtPAN2.MaxLength = 10
        Me.txtPAN2.Name = "txtPAN2"
        Me.txtPAN2.Size = New System.Drawing.Size(106, 21)
        Me.txtPAN2.TabIndex = 51
        '
        'txtPAN1
        '
        Me.txtPAN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPAN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN1.Location = New System.Drawing.Point(532, 607)
        Me.txtPAN1.MaxLength = 10
        Me.txtPAN1.Name = "txtPAN1"
        Me.txtPAN1.Size = New System.Drawing.Size(101, 21)
        Me.txtPAN1.TabIndex = 50
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(820, 612)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(48, 14)
        Me.Label37.TabIndex = 79
        Me.Label37.Text = "PAN3"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(644, 612)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(41, 14)
        Me.Label38.TabIndex = 78
        Me.Label38.Text = "PAN2"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(493, 612)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(41, 14)
        Me.Label40.TabIndex = 76
        Me.Label40.Text = "PAN1"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(48, 607)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(935, 24)
        Me.Label41.TabIndex = 75
        Me.Label41.Text = "Mention other Permanent Account Numbers (PANs) inadvertently allotted to you"
        '
        'txtAADHAARnumber
        '
        Me.txtAADHAARnumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAADHAARnumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAADHAARnumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAADHAARnumber.Location = New System.Drawing.Point(361, 520)
        Me.txtAADHAARnumber.MaxLength = 37
        Me.txtAADHAARnumber.Name = "txtAADHAARnumber"
        Me.txtAADHAARnumber.Size = New System.Drawing.Size(364, 21)
        Me.txtAADHAARnumber.TabIndex = 45
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label36.Location = New System.Drawing.Point(49, 520)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(935, 23)
        Me.Label36.TabIndex = 73
        Me.Label36.Text = "AADHAAR number (if allotted)"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtemailID
        '
        Me.txtemailID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtemailID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtemailID.Location = New System.Drawing.Point(806, 496)
        Me.txtemailID.MaxLength = 37
        Me.txtemailID.Name = "txtemailID"
        Me.txtemailID.Size = New System.Drawing.Size(178, 21)
        Me.txtemailID.TabIndex = 43
        '
        'txtPhone
        '
        Me.txtPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(631, 496)
        Me.txtPhone.MaxLength = 13
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(94, 21)
        Me.txtPhone.TabIndex = 42
        '
        'txtSTDCode
        '
        Me.txtSTDCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSTDCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTDCode.Location = New System.Drawing.Point(476, 496)
        Me.txtSTDCode.MaxLength = 7
        Me.txtSTDCode.Name = "txtSTDCode"
        Me.txtSTDCode.Size = New System.Drawing.Size(59, 21)
        Me.txtSTDCode.TabIndex = 41
        '
        'txtCountryCode
        '
        Me.txtCountryCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCountryCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountryCode.Location = New System.Drawing.Point(361, 496)
        Me.txtCountryCode.MaxLength = 7
        Me.txtCountryCode.Name = "txtCountryCode"
        Me.txtCountryCode.Size = New System.Drawing.Size(44, 21)
        Me.txtCountryCode.TabIndex = 40
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(745, 498)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(55, 19)
        Me.Label35.TabIndex = 68
        Me.Label35.Text = "EmailID"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(541, 498)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(89, 18)
        Me.Label34.TabIndex = 67
        Me.Label34.Text = "Telephone No"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(411, 497)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(72, 20)
        Me.Label33.TabIndex = 66
        Me.Label33.Text = "STD/Code"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(283, 497)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(80, 20)
        Me.Label32.TabIndex = 65
        Me.Label32.Text = "Country code"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(284, 728)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 16)
        Me.Label31.TabIndex = 64
        Me.Label31.Text = "Date"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Location = New System.Drawing.Point(49, 496)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(935, 23)
        Me.Label30.TabIndex = 63
        Me.Label30.Text = "Telephone Number & Email ID details"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.Location = New System.Drawing.Point(49, 474)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(935, 21)
        Me.Label29.TabIndex = 62
        Me.Label29.Text = "If you desire to update your other address also, give required details In additio" & _
    "nal sheet."
        '
        'txtOffPIN
        '
        Me.txtOffPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOffPIN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOffPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOffPIN.Location = New System.Drawing.Point(748, 424)
        Me.txtOffPIN.MaxLength = 39
        Me.txtOffPIN.Name = "txtOffPIN"
        Me.txtOffPIN.Size = New System.Drawing.Size(235, 21)
        Me.txtOffPIN.TabIndex = 35
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(49, 451)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(185, 19)
        Me.Label28.TabIndex = 59
        Me.Label28.Text = "State / Union Territory"
        '
        'txtOffDist
        '
        Me.txtOffDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOffDist.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOffDist.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOffDist.Location = New System.Drawing.Point(238, 425)
        Me.txtOffDist.MaxLength = 39
        Me.txtOffDist.Name = "txtOffDist"
        Me.txtOffDist.Size = New System.Drawing.Size(218, 21)
        Me.txtOffDist.TabIndex = 34
        '
        'txtRoad
        '
        Me.txtRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoad.Location = New System.Drawing.Point(238, 400)
        Me.txtRoad.MaxLength = 39
        Me.txtRoad.Name = "txtRoad"
        Me.txtRoad.Size = New System.Drawing.Size(218, 21)
        Me.txtRoad.TabIndex = 32
        '
        'txtOffFlat
        '
        Me.txtOffFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOffFlat.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOffFlat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOffFlat.Location = New System.Drawing.Point(238, 377)
        Me.txtOffFlat.Name = "txtOffFlat"
        Me.txtOffFlat.Size = New System.Drawing.Size(218, 21)
        Me.txtOffFlat.TabIndex = 30
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(463, 426)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(121, 16)
        Me.Label27.TabIndex = 55
        Me.Label27.Text = "Pincode / Zip code"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(49, 426)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(123, 16)
        Me.Label26.TabIndex = 54
        Me.Label26.Text = "Town / City / District" & Global.Microsoft.VisualBasic.ChrW(9) & vbCrLf
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(49, 403)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(186, 16)
        Me.Label25.TabIndex = 53
        Me.Label25.Text = "Road/Street/ Lane/Post Office"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(49, 380)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(179, 16)
        Me.Label24.TabIndex = 52
        Me.Label24.Text = "Flat/Room/ Door / Block No. " & Global.Microsoft.VisualBasic.ChrW(9) & vbCrLf
        '
        'txtCountry
        '
        Me.txtCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCountry.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountry.Location = New System.Drawing.Point(748, 450)
        Me.txtCountry.MaxLength = 25
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(235, 21)
        Me.txtCountry.TabIndex = 37
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(462, 450)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(93, 16)
        Me.Label23.TabIndex = 50
        Me.Label23.Text = "Country Name"
        '
        'txtOffTaluka
        '
        Me.txtOffTaluka.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOffTaluka.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOffTaluka.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOffTaluka.Location = New System.Drawing.Point(748, 400)
        Me.txtOffTaluka.MaxLength = 39
        Me.txtOffTaluka.Name = "txtOffTaluka"
        Me.txtOffTaluka.Size = New System.Drawing.Size(235, 21)
        Me.txtOffTaluka.TabIndex = 33
        '
        'txtOffPremises
        '
        Me.txtOffPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOffPremises.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOffPremises.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOffPremises.Location = New System.Drawing.Point(748, 377)
        Me.txtOffPremises.MaxLength = 39
        Me.txtOffPremises.Name = "txtOffPremises"
        Me.txtOffPremises.Size = New System.Drawing.Size(235, 21)
        Me.txtOffPremises.TabIndex = 31
        '
        'txtOffName
        '
        Me.txtOffName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOffName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOffName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOffName.Location = New System.Drawing.Point(535, 354)
        Me.txtOffName.MaxLength = 78
        Me.txtOffName.Name = "txtOffName"
        Me.txtOffName.Size = New System.Drawing.Size(448, 21)
        Me.txtOffName.TabIndex = 29
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(462, 403)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(234, 16)
        Me.Label22.TabIndex = 46
        Me.Label22.Text = "Area / Locality / Taluka / Sub- Division"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(462, 380)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(223, 16)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "Name of Premises/ Building/Village "
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(49, 352)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(378, 18)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Name of office (to be filled only in case of office address)"
        '
        'btnFillFromAI
        '
        Me.btnFillFromAI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromAI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromAI.Location = New System.Drawing.Point(645, 326)
        Me.btnFillFromAI.Name = "btnFillFromAI"
        Me.btnFillFromAI.Size = New System.Drawing.Size(210, 26)
        Me.btnFillFromAI.TabIndex = 28
        Me.btnFillFromAI.Text = "Fill Address From Assessee Info"
        Me.btnFillFromAI.UseVisualStyleBackColor = True
        '
        'optCommAddr2
        '
        Me.optCommAddr2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optCommAddr2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optCommAddr2.Location = New System.Drawing.Point(515, 327)
        Me.optCommAddr2.Name = "optCommAddr2"
        Me.optCommAddr2.Size = New System.Drawing.Size(73, 19)
        Me.optCommAddr2.TabIndex = 27
        Me.optCommAddr2.TabStop = True
        Me.optCommAddr2.Text = "Office"
        Me.optCommAddr2.UseVisualStyleBackColor = False
        '
        'optCommAddr1
        '
        Me.optCommAddr1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.optCommAddr1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optCommAddr1.Location = New System.Drawing.Point(358, 327)
        Me.optCommAddr1.Name = "optCommAddr1"
        Me.optCommAddr1.Size = New System.Drawing.Size(107, 20)
        Me.optCommAddr1.TabIndex = 26
        Me.optCommAddr1.TabStop = True
        Me.optCommAddr1.Text = "Resident"
        Me.optCommAddr1.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Location = New System.Drawing.Point(49, 326)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(932, 26)
        Me.Label19.TabIndex = 40
        Me.Label19.Text = "Address for Communication"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Location = New System.Drawing.Point(49, 303)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(935, 22)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Signature Mismatch"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Location = New System.Drawing.Point(49, 279)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(935, 22)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Photo Mismatch"
        '
        'chkSexFemale
        '
        Me.chkSexFemale.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkSexFemale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSexFemale.Location = New System.Drawing.Point(515, 256)
        Me.chkSexFemale.Name = "chkSexFemale"
        Me.chkSexFemale.Size = New System.Drawing.Size(73, 17)
        Me.chkSexFemale.TabIndex = 22
        Me.chkSexFemale.Text = "Female"
        Me.chkSexFemale.UseVisualStyleBackColor = False
        '
        'chkSexMale
        '
        Me.chkSexMale.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkSexMale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSexMale.Location = New System.Drawing.Point(358, 256)
        Me.chkSexMale.Name = "chkSexMale"
        Me.chkSexMale.Size = New System.Drawing.Size(76, 20)
        Me.chkSexMale.TabIndex = 21
        Me.chkSexMale.Text = "Male"
        Me.chkSexMale.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Location = New System.Drawing.Point(49, 255)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(935, 22)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "Gender (for ‘Individual’ applicant only)"
        '
        'mskDOB
        '
        Me.mskDOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDOB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDOB.Location = New System.Drawing.Point(808, 232)
        Me.mskDOB.Mask = "##/##/####"
        Me.mskDOB.Name = "mskDOB"
        Me.mskDOB.Size = New System.Drawing.Size(177, 21)
        Me.mskDOB.TabIndex = 19
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(49, 233)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(936, 20)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "Date of Birth/Incorporation/Agreement/Partnership/Trust Deed/ Formation of Body o" & _
    "f individuals or Association of Persons"
        '
        'txtFatherMiddleName
        '
        Me.txtFatherMiddleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFatherMiddleName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFatherMiddleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFatherMiddleName.Location = New System.Drawing.Point(808, 126)
        Me.txtFatherMiddleName.MaxLength = 25
        Me.txtFatherMiddleName.Name = "txtFatherMiddleName"
        Me.txtFatherMiddleName.Size = New System.Drawing.Size(176, 21)
        Me.txtFatherMiddleName.TabIndex = 12
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(719, 129)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 16)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Middle Name"
        '
        'txtFatherFirstName
        '
        Me.txtFatherFirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFatherFirstName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFatherFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFatherFirstName.Location = New System.Drawing.Point(535, 126)
        Me.txtFatherFirstName.MaxLength = 27
        Me.txtFatherFirstName.Name = "txtFatherFirstName"
        Me.txtFatherFirstName.Size = New System.Drawing.Size(172, 21)
        Me.txtFatherFirstName.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(462, 129)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 16)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "First Name"
        '
        'txtFatherLastName
        '
        Me.txtFatherLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFatherLastName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFatherLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFatherLastName.Location = New System.Drawing.Point(182, 126)
        Me.txtFatherLastName.MaxLength = 26
        Me.txtFatherLastName.Name = "txtFatherLastName"
        Me.txtFatherLastName.Size = New System.Drawing.Size(274, 21)
        Me.txtFatherLastName.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(49, 129)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(133, 16)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Last Name/Sir Name"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(49, 89)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(935, 20)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Details of Parents (applicable only for Individual applicants)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtCardName
        '
        Me.txtCardName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCardName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCardName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCardName.Location = New System.Drawing.Point(339, 67)
        Me.txtCardName.MaxLength = 74
        Me.txtCardName.Name = "txtCardName"
        Me.txtCardName.Size = New System.Drawing.Size(645, 21)
        Me.txtCardName.TabIndex = 8
        '
        'txtMiddleName
        '
        Me.txtMiddleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiddleName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMiddleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiddleName.Location = New System.Drawing.Point(808, 45)
        Me.txtMiddleName.MaxLength = 25
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.Size = New System.Drawing.Size(176, 21)
        Me.txtMiddleName.TabIndex = 7
        '
        'txtFirstName
        '
        Me.txtFirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirstName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.Location = New System.Drawing.Point(535, 45)
        Me.txtFirstName.MaxLength = 27
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(172, 21)
        Me.txtFirstName.TabIndex = 6
        '
        'txtLastName
        '
        Me.txtLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLastName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.Location = New System.Drawing.Point(182, 45)
        Me.txtLastName.MaxLength = 26
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(274, 21)
        Me.txtLastName.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(49, 67)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(287, 20)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Name you would like it printed on the PAN card" & Global.Microsoft.VisualBasic.ChrW(9) & vbCrLf
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(462, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 16)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "First Name"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(719, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 16)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Middle Name"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(49, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(133, 16)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Last Name/Sir Name"
        '
        'chkPrefix4
        '
        Me.chkPrefix4.AutoSize = True
        Me.chkPrefix4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPrefix4.Location = New System.Drawing.Point(515, 27)
        Me.chkPrefix4.Name = "chkPrefix4"
        Me.chkPrefix4.Size = New System.Drawing.Size(46, 20)
        Me.chkPrefix4.TabIndex = 4
        Me.chkPrefix4.Text = "M/s"
        Me.chkPrefix4.UseVisualStyleBackColor = True
        '
        'chkPrefix3
        '
        Me.chkPrefix3.AutoSize = True
        Me.chkPrefix3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPrefix3.Location = New System.Drawing.Point(430, 27)
        Me.chkPrefix3.Name = "chkPrefix3"
        Me.chkPrefix3.Size = New System.Drawing.Size(65, 20)
        Me.chkPrefix3.TabIndex = 3
        Me.chkPrefix3.Text = "Kumari"
        Me.chkPrefix3.UseVisualStyleBackColor = True
        '
        'chkPrefix2
        '
        Me.chkPrefix2.AutoSize = True
        Me.chkPrefix2.BackColor = System.Drawing.Color.Transparent
        Me.chkPrefix2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPrefix2.Location = New System.Drawing.Point(358, 27)
        Me.chkPrefix2.Name = "chkPrefix2"
        Me.chkPrefix2.Size = New System.Drawing.Size(50, 20)
        Me.chkPrefix2.TabIndex = 2
        Me.chkPrefix2.Text = "Smt."
        Me.chkPrefix2.UseVisualStyleBackColor = False
        '
        'chkPrefix1
        '
        Me.chkPrefix1.AutoSize = True
        Me.chkPrefix1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPrefix1.Location = New System.Drawing.Point(284, 28)
        Me.chkPrefix1.Name = "chkPrefix1"
        Me.chkPrefix1.Size = New System.Drawing.Size(50, 20)
        Me.chkPrefix1.TabIndex = 1
        Me.chkPrefix1.Text = "Shri."
        Me.chkPrefix1.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox12.Location = New System.Drawing.Point(129, 27)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(108, 20)
        Me.CheckBox12.TabIndex = 13
        Me.CheckBox12.Text = "As Applicable"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(49, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Please Tick"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(49, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(935, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Full Name (Full expanded name to be mentioned as appearing in proof of identity/a" & _
    "ddress documents: initials are not permitted)" & Global.Microsoft.VisualBasic.ChrW(9) & vbCrLf
        '
        'chk10
        '
        Me.chk10.AutoSize = True
        Me.chk10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk10.Location = New System.Drawing.Point(12, 520)
        Me.chk10.Name = "chk10"
        Me.chk10.Size = New System.Drawing.Size(44, 20)
        Me.chk10.TabIndex = 44
        Me.chk10.Text = "10."
        Me.chk10.UseVisualStyleBackColor = True
        '
        'chk11
        '
        Me.chk11.AutoSize = True
        Me.chk11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk11.Location = New System.Drawing.Point(11, 607)
        Me.chk11.Name = "chk11"
        Me.chk11.Size = New System.Drawing.Size(44, 20)
        Me.chk11.TabIndex = 49
        Me.chk11.Text = "11."
        Me.chk11.UseVisualStyleBackColor = True
        '
        'chk8
        '
        Me.chk8.AutoSize = True
        Me.chk8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk8.Location = New System.Drawing.Point(12, 474)
        Me.chk8.Name = "chk8"
        Me.chk8.Size = New System.Drawing.Size(36, 20)
        Me.chk8.TabIndex = 38
        Me.chk8.Text = "8."
        Me.chk8.UseVisualStyleBackColor = True
        '
        'chk9
        '
        Me.chk9.AutoSize = True
        Me.chk9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk9.Location = New System.Drawing.Point(12, 497)
        Me.chk9.Name = "chk9"
        Me.chk9.Size = New System.Drawing.Size(36, 20)
        Me.chk9.TabIndex = 39
        Me.chk9.Text = "9."
        Me.chk9.UseVisualStyleBackColor = True
        '
        'chk7
        '
        Me.chk7.AutoSize = True
        Me.chk7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk7.Location = New System.Drawing.Point(12, 327)
        Me.chk7.Name = "chk7"
        Me.chk7.Size = New System.Drawing.Size(36, 20)
        Me.chk7.TabIndex = 25
        Me.chk7.Text = "7."
        Me.chk7.UseVisualStyleBackColor = True
        '
        'chk5
        '
        Me.chk5.AutoSize = True
        Me.chk5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk5.Location = New System.Drawing.Point(12, 280)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(36, 20)
        Me.chk5.TabIndex = 23
        Me.chk5.Text = "5."
        Me.chk5.UseVisualStyleBackColor = True
        '
        'chk6
        '
        Me.chk6.AutoSize = True
        Me.chk6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk6.Location = New System.Drawing.Point(12, 301)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(36, 20)
        Me.chk6.TabIndex = 24
        Me.chk6.Text = "6."
        Me.chk6.UseVisualStyleBackColor = True
        '
        'chk4
        '
        Me.chk4.AutoSize = True
        Me.chk4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk4.Location = New System.Drawing.Point(12, 255)
        Me.chk4.Name = "chk4"
        Me.chk4.Size = New System.Drawing.Size(36, 20)
        Me.chk4.TabIndex = 20
        Me.chk4.Text = "4."
        Me.chk4.UseVisualStyleBackColor = True
        '
        'chk3
        '
        Me.chk3.AutoSize = True
        Me.chk3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk3.Location = New System.Drawing.Point(12, 233)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(36, 20)
        Me.chk3.TabIndex = 18
        Me.chk3.Text = "3."
        Me.chk3.UseVisualStyleBackColor = True
        '
        'chk2
        '
        Me.chk2.AutoSize = True
        Me.chk2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk2.Location = New System.Drawing.Point(12, 88)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(36, 20)
        Me.chk2.TabIndex = 9
        Me.chk2.Text = "2."
        Me.chk2.UseVisualStyleBackColor = True
        '
        'chk1
        '
        Me.chk1.AutoSize = True
        Me.chk1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk1.Location = New System.Drawing.Point(12, 5)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(36, 20)
        Me.chk1.TabIndex = 0
        Me.chk1.Text = "1."
        Me.chk1.UseVisualStyleBackColor = True
        '
        'frmPANCorrectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1038, 733)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPANCorrectionForm"
        Me.Text = "PAN Correction Form"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
