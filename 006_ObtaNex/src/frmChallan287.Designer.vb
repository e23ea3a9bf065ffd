Partial Class frmChallan287
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChallan287))
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.radOther = New System.Windows.Forms.RadioButton()
        Me.radCompany = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkAppliedForPAN = New System.Windows.Forms.CheckBox()
        Me.txtAckNo = New System.Windows.Forms.TextBox()
        Me.lblAckNo = New System.Windows.Forms.Label()
        Me.mskDateOfPANApplication = New System.Windows.Forms.MaskedTextBox()
        Me.lblDateOfPANApplication = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.chkPANBarCode = New System.Windows.Forms.CheckBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.txtPin = New System.Windows.Forms.TextBox()
        Me.txtAddress5 = New System.Windows.Forms.TextBox()
        Me.txtAddress4 = New System.Windows.Forms.TextBox()
        Me.txtAddress3 = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.cboAY = New System.Windows.Forms.ComboBox()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblChallanID = New System.Windows.Forms.Label()
        Me.btnPrintCheque = New System.Windows.Forms.Button()
        Me.radOtherTaxes = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btnEPaymentChrome = New System.Windows.Forms.Button()
        Me.btnEPaymentWeb = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboChallanList = New System.Windows.Forms.ComboBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnEPayment = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.mskChallanDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtBSRCode = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cboPaymentBank = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.mskChequeDate = New System.Windows.Forms.MaskedTextBox()
        Me.cboBankName = New System.Windows.Forms.ComboBox()
        Me.txtChequeNo = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnBankMaster = New System.Windows.Forms.Button()
        Me.txtPaymentBank = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtChallanNo = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.mskPaymentDate = New System.Windows.Forms.MaskedTextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtPenalty = New System.Windows.Forms.TextBox()
        Me.txtSurcharge = New System.Windows.Forms.TextBox()
        Me.txtIncomeTax = New System.Windows.Forms.TextBox()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label18.Location = New System.Drawing.Point(324, 11)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 20)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Amount"
        '
        'Panel4
        '
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.radOther)
        Me.Panel4.Controls.Add(Me.radCompany)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Location = New System.Drawing.Point(1, 452)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1145, 77)
        Me.Panel4.TabIndex = 2
        '
        'radOther
        '
        Me.radOther.AutoSize = true
        Me.radOther.BackColor = System.Drawing.Color.Transparent
        Me.radOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.radOther.Location = New System.Drawing.Point(647, 38)
        Me.radOther.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.radOther.Name = "radOther"
        Me.radOther.Size = New System.Drawing.Size(412, 24)
        Me.radOther.TabIndex = 2
        Me.radOther.TabStop = true
        Me.radOther.Text = "Payment made by person other than Company(111)"
        Me.radOther.UseVisualStyleBackColor = false
        '
        'radCompany
        '
        Me.radCompany.AutoSize = true
        Me.radCompany.BackColor = System.Drawing.Color.Transparent
        Me.radCompany.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.radCompany.Location = New System.Drawing.Point(13, 38)
        Me.radCompany.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.radCompany.Name = "radCompany"
        Me.radCompany.Size = New System.Drawing.Size(281, 24)
        Me.radCompany.TabIndex = 1
        Me.radCompany.TabStop = true
        Me.radCompany.Text = "Payment made by Company (111)"
        Me.radCompany.UseVisualStyleBackColor = false
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.Location = New System.Drawing.Point(475, 11)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(153, 20)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Type Of Payment"
        '
        'Panel3
        '
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.chkAppliedForPAN)
        Me.Panel3.Controls.Add(Me.txtAckNo)
        Me.Panel3.Controls.Add(Me.lblAckNo)
        Me.Panel3.Controls.Add(Me.mskDateOfPANApplication)
        Me.Panel3.Controls.Add(Me.lblDateOfPANApplication)
        Me.Panel3.Controls.Add(Me.txtPhone)
        Me.Panel3.Controls.Add(Me.chkPANBarCode)
        Me.Panel3.Controls.Add(Me.txtEmail)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.txtMobile)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.cboState)
        Me.Panel3.Controls.Add(Me.txtPin)
        Me.Panel3.Controls.Add(Me.txtAddress5)
        Me.Panel3.Controls.Add(Me.txtAddress4)
        Me.Panel3.Controls.Add(Me.txtAddress3)
        Me.Panel3.Controls.Add(Me.txtAddress2)
        Me.Panel3.Controls.Add(Me.txtAddress1)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.txtName)
        Me.Panel3.Controls.Add(Me.cboAY)
        Me.Panel3.Controls.Add(Me.txtPAN)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Location = New System.Drawing.Point(0, 176)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1146, 268)
        Me.Panel3.TabIndex = 1
        '
        'chkAppliedForPAN
        '
        Me.chkAppliedForPAN.AutoSize = true
        Me.chkAppliedForPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkAppliedForPAN.Location = New System.Drawing.Point(9, 62)
        Me.chkAppliedForPAN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAppliedForPAN.Name = "chkAppliedForPAN"
        Me.chkAppliedForPAN.Size = New System.Drawing.Size(145, 21)
        Me.chkAppliedForPAN.TabIndex = 33
        Me.chkAppliedForPAN.Text = "Applied for PAN"
        Me.chkAppliedForPAN.UseVisualStyleBackColor = true
        '
        'txtAckNo
        '
        Me.txtAckNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAckNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAckNo.Enabled = false
        Me.txtAckNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAckNo.Location = New System.Drawing.Point(804, 95)
        Me.txtAckNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAckNo.Name = "txtAckNo"
        Me.txtAckNo.Size = New System.Drawing.Size(321, 24)
        Me.txtAckNo.TabIndex = 32
        '
        'lblAckNo
        '
        Me.lblAckNo.AutoSize = true
        Me.lblAckNo.BackColor = System.Drawing.Color.Transparent
        Me.lblAckNo.Enabled = false
        Me.lblAckNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblAckNo.Location = New System.Drawing.Point(569, 95)
        Me.lblAckNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAckNo.Name = "lblAckNo"
        Me.lblAckNo.Size = New System.Drawing.Size(208, 20)
        Me.lblAckNo.TabIndex = 31
        Me.lblAckNo.Text = "Acknowledgement Number"
        '
        'mskDateOfPANApplication
        '
        Me.mskDateOfPANApplication.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDateOfPANApplication.Enabled = false
        Me.mskDateOfPANApplication.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.mskDateOfPANApplication.Location = New System.Drawing.Point(296, 95)
        Me.mskDateOfPANApplication.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskDateOfPANApplication.Mask = "##/##/####"
        Me.mskDateOfPANApplication.Name = "mskDateOfPANApplication"
        Me.mskDateOfPANApplication.Size = New System.Drawing.Size(153, 24)
        Me.mskDateOfPANApplication.TabIndex = 30
        '
        'lblDateOfPANApplication
        '
        Me.lblDateOfPANApplication.AutoSize = true
        Me.lblDateOfPANApplication.BackColor = System.Drawing.Color.Transparent
        Me.lblDateOfPANApplication.Enabled = false
        Me.lblDateOfPANApplication.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblDateOfPANApplication.Location = New System.Drawing.Point(7, 95)
        Me.lblDateOfPANApplication.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDateOfPANApplication.Name = "lblDateOfPANApplication"
        Me.lblDateOfPANApplication.Size = New System.Drawing.Size(190, 20)
        Me.lblDateOfPANApplication.TabIndex = 29
        Me.lblDateOfPANApplication.Text = "Date of PAN Application"
        '
        'txtPhone
        '
        Me.txtPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPhone.Location = New System.Drawing.Point(296, 231)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(153, 24)
        Me.txtPhone.TabIndex = 10
        '
        'chkPANBarCode
        '
        Me.chkPANBarCode.AutoSize = true
        Me.chkPANBarCode.BackColor = System.Drawing.Color.Transparent
        Me.chkPANBarCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPANBarCode.Location = New System.Drawing.Point(577, 10)
        Me.chkPANBarCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkPANBarCode.Name = "chkPANBarCode"
        Me.chkPANBarCode.Size = New System.Drawing.Size(144, 21)
        Me.chkPANBarCode.TabIndex = 1
        Me.chkPANBarCode.Text = "Hide PAN Barcode"
        Me.chkPANBarCode.UseVisualStyleBackColor = false
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtEmail.Location = New System.Drawing.Point(808, 230)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(317, 24)
        Me.txtEmail.TabIndex = 12
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label14.Location = New System.Drawing.Point(723, 233)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 20)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Email ID"
        '
        'txtMobile
        '
        Me.txtMobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMobile.Location = New System.Drawing.Point(515, 230)
        Me.txtMobile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(185, 24)
        Me.txtMobile.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label13.Location = New System.Drawing.Point(453, 234)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 20)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Mobile"
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 235)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Telephone Number"
        '
        'cboState
        '
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cboState.FormattingEnabled = true
        Me.cboState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARANCHAL", "JHARKHAND", "ODISHA"})
        Me.cboState.Location = New System.Drawing.Point(888, 203)
        Me.cboState.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(236, 26)
        Me.cboState.TabIndex = 9
        '
        'txtPin
        '
        Me.txtPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPin.Location = New System.Drawing.Point(727, 203)
        Me.txtPin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPin.Name = "txtPin"
        Me.txtPin.Size = New System.Drawing.Size(153, 24)
        Me.txtPin.TabIndex = 8
        '
        'txtAddress5
        '
        Me.txtAddress5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAddress5.Location = New System.Drawing.Point(296, 203)
        Me.txtAddress5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAddress5.Name = "txtAddress5"
        Me.txtAddress5.Size = New System.Drawing.Size(403, 24)
        Me.txtAddress5.TabIndex = 7
        '
        'txtAddress4
        '
        Me.txtAddress4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAddress4.Location = New System.Drawing.Point(727, 176)
        Me.txtAddress4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAddress4.Name = "txtAddress4"
        Me.txtAddress4.Size = New System.Drawing.Size(398, 24)
        Me.txtAddress4.TabIndex = 6
        '
        'txtAddress3
        '
        Me.txtAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAddress3.Location = New System.Drawing.Point(296, 176)
        Me.txtAddress3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.Size = New System.Drawing.Size(403, 24)
        Me.txtAddress3.TabIndex = 5
        '
        'txtAddress2
        '
        Me.txtAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAddress2.Location = New System.Drawing.Point(727, 149)
        Me.txtAddress2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(398, 24)
        Me.txtAddress2.TabIndex = 4
        '
        'txtAddress1
        '
        Me.txtAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAddress1.Location = New System.Drawing.Point(296, 149)
        Me.txtAddress1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(403, 24)
        Me.txtAddress1.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 158)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 20)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Address"
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtName.Location = New System.Drawing.Point(296, 122)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(830, 24)
        Me.txtName.TabIndex = 2
        '
        'cboAY
        '
        Me.cboAY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cboAY.FormattingEnabled = true
        Me.cboAY.Location = New System.Drawing.Point(971, 10)
        Me.cboAY.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboAY.Name = "cboAY"
        Me.cboAY.Size = New System.Drawing.Size(153, 26)
        Me.cboAY.TabIndex = 1
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPAN.Location = New System.Drawing.Point(297, 16)
        Me.txtPAN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(153, 24)
        Me.txtPAN.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 124)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 20)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Full Name"
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.Location = New System.Drawing.Point(920, 14)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 20)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "A.Y."
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 18)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(249, 20)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Permanent Account No. (P.A.N.)"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Location = New System.Drawing.Point(364, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(61, 33)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = false
        '
        'Panel2
        '
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.lblAssesseeNo)
        Me.Panel2.Controls.Add(Me.lblChallanID)
        Me.Panel2.Controls.Add(Me.btnPrintCheque)
        Me.Panel2.Controls.Add(Me.radOtherTaxes)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(0, 62)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1146, 107)
        Me.Panel2.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = true
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label20.Location = New System.Drawing.Point(168, 64)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(269, 20)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "Payment Under PMGKY ( 112 )"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTop)
        Me.GroupBox1.Controls.Add(Me.txtLeft)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(943, 5)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(183, 92)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTop.Location = New System.Drawing.Point(55, 53)
        Me.txtTop.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(54, 24)
        Me.txtTop.TabIndex = 23
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtLeft.Location = New System.Drawing.Point(55, 23)
        Me.txtLeft.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(54, 24)
        Me.txtLeft.TabIndex = 22
        '
        'Label37
        '
        Me.Label37.AutoSize = true
        Me.Label37.Location = New System.Drawing.Point(8, 55)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(37, 20)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = "Top"
        '
        'Label36
        '
        Me.Label36.AutoSize = true
        Me.Label36.Location = New System.Drawing.Point(8, 27)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(38, 20)
        Me.Label36.TabIndex = 10
        Me.Label36.Text = "Left"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = true
        Me.lblAssesseeNo.Location = New System.Drawing.Point(772, 32)
        Me.lblAssesseeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(72, 17)
        Me.lblAssesseeNo.TabIndex = 10
        Me.lblAssesseeNo.Text = "Challan ID"
        Me.lblAssesseeNo.Visible = false
        '
        'lblChallanID
        '
        Me.lblChallanID.AutoSize = true
        Me.lblChallanID.Location = New System.Drawing.Point(772, 10)
        Me.lblChallanID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChallanID.Name = "lblChallanID"
        Me.lblChallanID.Size = New System.Drawing.Size(72, 17)
        Me.lblChallanID.TabIndex = 9
        Me.lblChallanID.Text = "Challan ID"
        Me.lblChallanID.Visible = false
        '
        'btnPrintCheque
        '
        Me.btnPrintCheque.BackColor = System.Drawing.Color.Transparent
        Me.btnPrintCheque.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrintCheque.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintCheque.Location = New System.Drawing.Point(819, 18)
        Me.btnPrintCheque.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPrintCheque.Name = "btnPrintCheque"
        Me.btnPrintCheque.Size = New System.Drawing.Size(116, 33)
        Me.btnPrintCheque.TabIndex = 5
        Me.btnPrintCheque.Text = "Print Cheque"
        Me.btnPrintCheque.UseVisualStyleBackColor = false
        Me.btnPrintCheque.Visible = false
        '
        'radOtherTaxes
        '
        Me.radOtherTaxes.AutoSize = true
        Me.radOtherTaxes.BackColor = System.Drawing.Color.Transparent
        Me.radOtherTaxes.Checked = true
        Me.radOtherTaxes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radOtherTaxes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.radOtherTaxes.Location = New System.Drawing.Point(168, 32)
        Me.radOtherTaxes.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.radOtherTaxes.Name = "radOtherTaxes"
        Me.radOtherTaxes.Size = New System.Drawing.Size(465, 24)
        Me.radOtherTaxes.TabIndex = 0
        Me.radOtherTaxes.TabStop = true
        Me.radOtherTaxes.Text = "OTHER TAXES ON INCOME AND EXPENDITURE (0028)"
        Me.radOtherTaxes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radOtherTaxes.UseVisualStyleBackColor = false
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.Location = New System.Drawing.Point(611, 5)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 20)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "(Tick One)*"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(452, 5)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Tax Applicable"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 33)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 65)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "CHALLAN NO.  ITNS 287"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label17.Location = New System.Drawing.Point(5, 11)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(169, 20)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Details of Payment"
        '
        'Panel8
        '
        Me.Panel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.btnEPaymentChrome)
        Me.Panel8.Controls.Add(Me.btnEPaymentWeb)
        Me.Panel8.Controls.Add(Me.Label3)
        Me.Panel8.Controls.Add(Me.cboChallanList)
        Me.Panel8.Controls.Add(Me.btnClose)
        Me.Panel8.Controls.Add(Me.btnEPayment)
        Me.Panel8.Controls.Add(Me.btnDelete)
        Me.Panel8.Controls.Add(Me.btnPrint)
        Me.Panel8.Controls.Add(Me.btnPreview)
        Me.Panel8.Controls.Add(Me.btnSave)
        Me.Panel8.Controls.Add(Me.btnNew)
        Me.Panel8.Location = New System.Drawing.Point(0, 4)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1146, 51)
        Me.Panel8.TabIndex = 6
        '
        'btnEPaymentChrome
        '
        Me.btnEPaymentChrome.BackColor = System.Drawing.Color.Transparent
        Me.btnEPaymentChrome.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEPaymentChrome.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEPaymentChrome.Location = New System.Drawing.Point(901, 4)
        Me.btnEPaymentChrome.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnEPaymentChrome.Name = "btnEPaymentChrome"
        Me.btnEPaymentChrome.Size = New System.Drawing.Size(144, 33)
        Me.btnEPaymentChrome.TabIndex = 12
        Me.btnEPaymentChrome.Text = "e-Payment-Chrome"
        Me.btnEPaymentChrome.UseVisualStyleBackColor = false
        '
        'btnEPaymentWeb
        '
        Me.btnEPaymentWeb.BackColor = System.Drawing.Color.Transparent
        Me.btnEPaymentWeb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEPaymentWeb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEPaymentWeb.Location = New System.Drawing.Point(727, 4)
        Me.btnEPaymentWeb.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnEPaymentWeb.Name = "btnEPaymentWeb"
        Me.btnEPaymentWeb.Size = New System.Drawing.Size(173, 33)
        Me.btnEPaymentWeb.TabIndex = 11
        Me.btnEPaymentWeb.Text = "e-Payment Webbrowser"
        Me.btnEPaymentWeb.UseVisualStyleBackColor = false
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Saved &List of Challan"
        '
        'cboChallanList
        '
        Me.cboChallanList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChallanList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cboChallanList.FormattingEnabled = true
        Me.cboChallanList.Location = New System.Drawing.Point(4, 20)
        Me.cboChallanList.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboChallanList.Name = "cboChallanList"
        Me.cboChallanList.Size = New System.Drawing.Size(291, 28)
        Me.cboChallanList.TabIndex = 9
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(1047, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(65, 33)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = false
        '
        'btnEPayment
        '
        Me.btnEPayment.BackColor = System.Drawing.Color.Transparent
        Me.btnEPayment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEPayment.Location = New System.Drawing.Point(619, 4)
        Me.btnEPayment.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnEPayment.Name = "btnEPayment"
        Me.btnEPayment.Size = New System.Drawing.Size(107, 33)
        Me.btnEPayment.TabIndex = 6
        Me.btnEPayment.Text = "e-Payment-IE"
        Me.btnEPayment.UseVisualStyleBackColor = false
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Location = New System.Drawing.Point(553, 4)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(64, 33)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = false
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Location = New System.Drawing.Point(501, 4)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(51, 33)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = false
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Location = New System.Drawing.Point(427, 4)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(73, 33)
        Me.btnPreview.TabIndex = 2
        Me.btnPreview.Text = "Pre&view"
        Me.btnPreview.UseVisualStyleBackColor = false
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.Transparent
        Me.btnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Location = New System.Drawing.Point(309, 4)
        Me.btnNew.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(53, 33)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = false
        '
        'mskChallanDate
        '
        Me.mskChallanDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskChallanDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.mskChallanDate.Location = New System.Drawing.Point(571, 42)
        Me.mskChallanDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskChallanDate.Mask = "##/##/####"
        Me.mskChallanDate.Name = "mskChallanDate"
        Me.mskChallanDate.Size = New System.Drawing.Size(109, 24)
        Me.mskChallanDate.TabIndex = 3
        '
        'Label34
        '
        Me.Label34.AutoSize = true
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label34.Location = New System.Drawing.Point(4, 117)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(115, 20)
        Me.Label34.TabIndex = 40
        Me.Label34.Text = "Payment Date"
        '
        'txtBSRCode
        '
        Me.txtBSRCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBSRCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBSRCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtBSRCode.Location = New System.Drawing.Point(131, 87)
        Me.txtBSRCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBSRCode.Name = "txtBSRCode"
        Me.txtBSRCode.Size = New System.Drawing.Size(107, 24)
        Me.txtBSRCode.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.AutoSize = true
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label33.Location = New System.Drawing.Point(4, 87)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(88, 20)
        Me.Label33.TabIndex = 38
        Me.Label33.Text = "BSR Code"
        '
        'cboPaymentBank
        '
        Me.cboPaymentBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cboPaymentBank.FormattingEnabled = true
        Me.cboPaymentBank.Location = New System.Drawing.Point(129, 26)
        Me.cboPaymentBank.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboPaymentBank.Name = "cboPaymentBank"
        Me.cboPaymentBank.Size = New System.Drawing.Size(295, 26)
        Me.cboPaymentBank.TabIndex = 0
        '
        'Label32
        '
        Me.Label32.AutoSize = true
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label32.Location = New System.Drawing.Point(4, 27)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(80, 20)
        Me.Label32.TabIndex = 34
        Me.Label32.Text = "Bank List"
        '
        'Label31
        '
        Me.Label31.AutoSize = true
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label31.Location = New System.Drawing.Point(125, 4)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(476, 20)
        Me.Label31.TabIndex = 7
        Me.Label31.Text = "RECEIVING BANK DETAILS - to be filled after payment"
        '
        'Panel6
        '
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.mskChallanDate)
        Me.Panel6.Controls.Add(Me.mskChequeDate)
        Me.Panel6.Controls.Add(Me.cboBankName)
        Me.Panel6.Controls.Add(Me.txtChequeNo)
        Me.Panel6.Controls.Add(Me.Label30)
        Me.Panel6.Controls.Add(Me.Label29)
        Me.Panel6.Controls.Add(Me.Label28)
        Me.Panel6.Controls.Add(Me.Label27)
        Me.Panel6.Location = New System.Drawing.Point(463, 532)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(683, 72)
        Me.Panel6.TabIndex = 4
        '
        'mskChequeDate
        '
        Me.mskChequeDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskChequeDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.mskChequeDate.Location = New System.Drawing.Point(571, 12)
        Me.mskChequeDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskChequeDate.Mask = "##/##/####"
        Me.mskChequeDate.Name = "mskChequeDate"
        Me.mskChequeDate.Size = New System.Drawing.Size(109, 24)
        Me.mskChequeDate.TabIndex = 2
        '
        'cboBankName
        '
        Me.cboBankName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cboBankName.FormattingEnabled = true
        Me.cboBankName.Location = New System.Drawing.Point(129, 41)
        Me.cboBankName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBankName.Name = "cboBankName"
        Me.cboBankName.Size = New System.Drawing.Size(292, 26)
        Me.cboBankName.TabIndex = 1
        '
        'txtChequeNo
        '
        Me.txtChequeNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChequeNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtChequeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtChequeNo.Location = New System.Drawing.Point(129, 9)
        Me.txtChequeNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtChequeNo.Name = "txtChequeNo"
        Me.txtChequeNo.Size = New System.Drawing.Size(107, 24)
        Me.txtChequeNo.TabIndex = 0
        '
        'Label30
        '
        Me.Label30.AutoSize = true
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label30.Location = New System.Drawing.Point(459, 42)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(106, 20)
        Me.Label30.TabIndex = 34
        Me.Label30.Text = "Challan Date"
        '
        'Label29
        '
        Me.Label29.AutoSize = true
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label29.Location = New System.Drawing.Point(4, 42)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(81, 20)
        Me.Label29.TabIndex = 33
        Me.Label29.Text = "Drawn on"
        '
        'Label28
        '
        Me.Label28.AutoSize = true
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label28.Location = New System.Drawing.Point(459, 11)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(45, 20)
        Me.Label28.TabIndex = 32
        Me.Label28.Text = "Date"
        '
        'Label27
        '
        Me.Label27.AutoSize = true
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label27.Location = New System.Drawing.Point(4, 11)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(96, 20)
        Me.Label27.TabIndex = 31
        Me.Label27.Text = "Cheque No."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1627, 828)
        Me.Panel1.TabIndex = 1
        '
        'Panel7
        '
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.btnRefresh)
        Me.Panel7.Controls.Add(Me.btnBankMaster)
        Me.Panel7.Controls.Add(Me.txtPaymentBank)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.txtChallanNo)
        Me.Panel7.Controls.Add(Me.Label35)
        Me.Panel7.Controls.Add(Me.mskPaymentDate)
        Me.Panel7.Controls.Add(Me.Label34)
        Me.Panel7.Controls.Add(Me.txtBSRCode)
        Me.Panel7.Controls.Add(Me.Label33)
        Me.Panel7.Controls.Add(Me.cboPaymentBank)
        Me.Panel7.Controls.Add(Me.Label32)
        Me.Panel7.Controls.Add(Me.Label31)
        Me.Panel7.Location = New System.Drawing.Point(463, 606)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(683, 199)
        Me.Panel7.TabIndex = 5
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.Transparent
        Me.btnRefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Location = New System.Drawing.Point(429, 23)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(72, 33)
        Me.btnRefresh.TabIndex = 46
        Me.btnRefresh.Text = "&Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = false
        '
        'btnBankMaster
        '
        Me.btnBankMaster.BackColor = System.Drawing.Color.Transparent
        Me.btnBankMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBankMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBankMaster.Location = New System.Drawing.Point(507, 23)
        Me.btnBankMaster.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnBankMaster.Name = "btnBankMaster"
        Me.btnBankMaster.Size = New System.Drawing.Size(159, 33)
        Me.btnBankMaster.TabIndex = 45
        Me.btnBankMaster.Text = "Bank Branch &Master"
        Me.btnBankMaster.UseVisualStyleBackColor = false
        '
        'txtPaymentBank
        '
        Me.txtPaymentBank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPaymentBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPaymentBank.Location = New System.Drawing.Point(131, 58)
        Me.txtPaymentBank.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPaymentBank.Name = "txtPaymentBank"
        Me.txtPaymentBank.Size = New System.Drawing.Size(534, 24)
        Me.txtPaymentBank.TabIndex = 44
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 60)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 20)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Bank Branch"
        '
        'txtChallanNo
        '
        Me.txtChallanNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChallanNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtChallanNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtChallanNo.Location = New System.Drawing.Point(131, 144)
        Me.txtChallanNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtChallanNo.Name = "txtChallanNo"
        Me.txtChallanNo.Size = New System.Drawing.Size(107, 24)
        Me.txtChallanNo.TabIndex = 3
        '
        'Label35
        '
        Me.Label35.AutoSize = true
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label35.Location = New System.Drawing.Point(4, 146)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(121, 20)
        Me.Label35.TabIndex = 42
        Me.Label35.Text = "Challan Sr. No."
        '
        'mskPaymentDate
        '
        Me.mskPaymentDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPaymentDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.mskPaymentDate.Location = New System.Drawing.Point(131, 117)
        Me.mskPaymentDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskPaymentDate.Mask = "##/##/####"
        Me.mskPaymentDate.Name = "mskPaymentDate"
        Me.mskPaymentDate.Size = New System.Drawing.Size(107, 24)
        Me.mskPaymentDate.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Controls.Add(Me.Label24)
        Me.Panel5.Controls.Add(Me.Label21)
        Me.Panel5.Controls.Add(Me.Label19)
        Me.Panel5.Controls.Add(Me.txtTotal)
        Me.Panel5.Controls.Add(Me.txtPenalty)
        Me.Panel5.Controls.Add(Me.txtSurcharge)
        Me.Panel5.Controls.Add(Me.txtIncomeTax)
        Me.Panel5.Controls.Add(Me.Label18)
        Me.Panel5.Controls.Add(Me.Label17)
        Me.Panel5.Location = New System.Drawing.Point(1, 532)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(453, 274)
        Me.Panel5.TabIndex = 3
        '
        'Label26
        '
        Me.Label26.AutoSize = true
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label26.Location = New System.Drawing.Point(4, 166)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(46, 20)
        Me.Label26.TabIndex = 37
        Me.Label26.Text = "Total"
        '
        'Label24
        '
        Me.Label24.AutoSize = true
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label24.Location = New System.Drawing.Point(4, 127)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 20)
        Me.Label24.TabIndex = 35
        Me.Label24.Text = "Penalty"
        '
        'Label21
        '
        Me.Label21.AutoSize = true
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label21.Location = New System.Drawing.Point(4, 71)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(257, 40)
        Me.Label21.TabIndex = 32
        Me.Label21.Text = "Surcharge (Pradhan Mantri Garib"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Kalyan Cess)"
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label19.Location = New System.Drawing.Point(4, 41)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(36, 20)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Tax"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTotal.Location = New System.Drawing.Point(296, 162)
        Me.txtTotal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(153, 24)
        Me.txtTotal.TabIndex = 6
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPenalty
        '
        Me.txtPenalty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPenalty.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPenalty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPenalty.Location = New System.Drawing.Point(296, 117)
        Me.txtPenalty.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPenalty.Name = "txtPenalty"
        Me.txtPenalty.Size = New System.Drawing.Size(153, 24)
        Me.txtPenalty.TabIndex = 4
        Me.txtPenalty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSurcharge
        '
        Me.txtSurcharge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSurcharge.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSurcharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtSurcharge.Location = New System.Drawing.Point(296, 78)
        Me.txtSurcharge.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSurcharge.Name = "txtSurcharge"
        Me.txtSurcharge.Size = New System.Drawing.Size(153, 24)
        Me.txtSurcharge.TabIndex = 1
        Me.txtSurcharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIncomeTax
        '
        Me.txtIncomeTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIncomeTax.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIncomeTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtIncomeTax.Location = New System.Drawing.Point(296, 38)
        Me.txtIncomeTax.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtIncomeTax.Name = "txtIncomeTax"
        Me.txtIncomeTax.Size = New System.Drawing.Size(153, 24)
        Me.txtIncomeTax.TabIndex = 0
        Me.txtIncomeTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmChallan287
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1627, 828)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmChallan287"
        Me.Text = "Challan 287 - Payment under Pradhan Mantri Garib Kalyan Yojana, 2016 (PMGKY)"
        Me.Panel4.ResumeLayout(false)
        Me.Panel4.PerformLayout
        Me.Panel3.ResumeLayout(false)
        Me.Panel3.PerformLayout
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.Panel8.ResumeLayout(false)
        Me.Panel8.PerformLayout
        Me.Panel6.ResumeLayout(false)
        Me.Panel6.PerformLayout
        Me.Panel1.ResumeLayout(false)
        Me.Panel7.ResumeLayout(false)
        Me.Panel7.PerformLayout
        Me.Panel5.ResumeLayout(false)
        Me.Panel5.PerformLayout
        Me.ResumeLayout(false)

End Sub
End Class
