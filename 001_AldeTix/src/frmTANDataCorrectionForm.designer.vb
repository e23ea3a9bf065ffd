Partial Class frmTANDataCorrectionForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTANDataCorrectionForm))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.lblID = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.cboPendingPAN = New System.Windows.Forms.ComboBox()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.txtVerificationDay = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtVerificationCapacity = New System.Windows.Forms.TextBox()
        Me.txtVerificationName = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtTAN4 = New System.Windows.Forms.TextBox()
        Me.txtTAN2 = New System.Windows.Forms.TextBox()
        Me.txtTAN3 = New System.Windows.Forms.TextBox()
        Me.txtTAN1 = New System.Windows.Forms.TextBox()
        Me.chk6 = New System.Windows.Forms.CheckBox()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.chk5 = New System.Windows.Forms.CheckBox()
        Me.chkNationality2 = New System.Windows.Forms.CheckBox()
        Me.chkNationality1 = New System.Windows.Forms.CheckBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.chk4 = New System.Windows.Forms.CheckBox()
        Me.txtEmail2 = New System.Windows.Forms.TextBox()
        Me.txtEmail1 = New System.Windows.Forms.TextBox()
        Me.txtTelNo = New System.Windows.Forms.TextBox()
        Me.txtSTDNo = New System.Windows.Forms.TextBox()
        Me.txtPIN = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.txtRoad = New System.Windows.Forms.TextBox()
        Me.txtPremises = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtFlat = New System.Windows.Forms.TextBox()
        Me.chk3 = New System.Windows.Forms.CheckBox()
        Me.txtFirmBranchLocation = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtFirmBranchName = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtFirmName = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtBussLocation = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtBussMiddleName = New System.Windows.Forms.TextBox()
        Me.txtBussFirstName = New System.Windows.Forms.TextBox()
        Me.txtBussLastName = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.chkIndividualBranchPrefixTick3 = New System.Windows.Forms.CheckBox()
        Me.chkIndividualBranchPrefixTick2 = New System.Windows.Forms.CheckBox()
        Me.chkIndividualBranchPrefixTick1 = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.chkIndividualHUFBranch2 = New System.Windows.Forms.CheckBox()
        Me.chkIndividualHUFBranch1 = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtIndividualMiddleName = New System.Windows.Forms.TextBox()
        Me.txtIndividualFirstName = New System.Windows.Forms.TextBox()
        Me.txtIndividualLastName = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.chkIndividualPrefixTick3 = New System.Windows.Forms.CheckBox()
        Me.chkIndividualPrefixTick2 = New System.Windows.Forms.CheckBox()
        Me.chkIndividualPrefixTick1 = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtBranchPersonResponsible = New System.Windows.Forms.TextBox()
        Me.txtBranchLocation = New System.Windows.Forms.TextBox()
        Me.txtBranchCoDivision = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtBranchCoName = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chkCoBranchDivision4 = New System.Windows.Forms.CheckBox()
        Me.chkCoBranchDivision3 = New System.Windows.Forms.CheckBox()
        Me.chkIndividualHUF2 = New System.Windows.Forms.CheckBox()
        Me.chkCoBranchDivision2 = New System.Windows.Forms.CheckBox()
        Me.chkIndividualHUF1 = New System.Windows.Forms.CheckBox()
        Me.chkCoBranchDivision1 = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtCoPersonResponsible = New System.Windows.Forms.TextBox()
        Me.txtCoName = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkCompany4 = New System.Windows.Forms.CheckBox()
        Me.chkCompany3 = New System.Windows.Forms.CheckBox()
        Me.chkCompany2 = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtSAPersonResponsible = New System.Windows.Forms.TextBox()
        Me.txtSAOrganisation = New System.Windows.Forms.TextBox()
        Me.txtSAOffice = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkCompany1 = New System.Windows.Forms.CheckBox()
        Me.chkStatutoryAutonomous2 = New System.Windows.Forms.CheckBox()
        Me.chkStatutoryAutonomous1 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtGovtPersonResponsible = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtGovtMinistry = New System.Windows.Forms.TextBox()
        Me.txtGovtDept = New System.Windows.Forms.TextBox()
        Me.txtGovtOrgansation = New System.Windows.Forms.TextBox()
        Me.txtGovtOffice = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkCentralStateGovt4 = New System.Windows.Forms.CheckBox()
        Me.chkCentralStateGovt2 = New System.Windows.Forms.CheckBox()
        Me.chkCentralStateGovt3 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkCentralStateGovt1 = New System.Windows.Forms.CheckBox()
        Me.chk2 = New System.Windows.Forms.CheckBox()
        Me.chkDeductorFirmBranch = New System.Windows.Forms.CheckBox()
        Me.chkDeductorFirm = New System.Windows.Forms.CheckBox()
        Me.chkDeductorIndividualBuss = New System.Windows.Forms.CheckBox()
        Me.chkDeductorIndividual = New System.Windows.Forms.CheckBox()
        Me.chkDeductorCoBranch = New System.Windows.Forms.CheckBox()
        Me.chkDeductorCompany = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkDeductorCG = New System.Windows.Forms.CheckBox()
        Me.chkDeductorStatutory = New System.Windows.Forms.CheckBox()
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
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.btnNew)
        Me.Panel1.Controls.Add(Me.lblID)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.cboPendingPAN)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.txtTAN)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 83)
        Me.Panel1.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(3, 29)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(110, 15)
        Me.Label22.TabIndex = 435
        Me.Label22.Text = "Saved Form List"
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.Transparent
        Me.btnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = CType(resources.GetObject("btnNew.Image"), System.Drawing.Image)
        Me.btnNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNew.Location = New System.Drawing.Point(581, 2)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(63, 25)
        Me.btnNew.TabIndex = 434
        Me.btnNew.Text = "&New "
        Me.btnNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(971, 81)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(18, 13)
        Me.lblID.TabIndex = 433
        Me.lblID.Text = "ID"
        Me.lblID.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(857, 2)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(64, 25)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTop)
        Me.GroupBox1.Controls.Add(Me.txtLeft)
        Me.GroupBox1.Controls.Add(Me.Label106)
        Me.GroupBox1.Controls.Add(Me.Label107)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(650, 29)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(166, 45)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Margin  (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(118, 17)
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
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(924, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(64, 25)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(106, 2)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(77, 16)
        Me.lblFY.TabIndex = 432
        Me.lblFY.Text = "2014-2015"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(3, 1)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(99, 15)
        Me.Label60.TabIndex = 431
        Me.Label60.Text = "Financial Year"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(650, 2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 25)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(790, 2)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(64, 25)
        Me.btnPrint.TabIndex = 4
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
        Me.btnPreview.Location = New System.Drawing.Point(717, 2)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(70, 25)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'cboPendingPAN
        '
        Me.cboPendingPAN.BackColor = System.Drawing.Color.White
        Me.cboPendingPAN.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPendingPAN.FormattingEnabled = True
        Me.cboPendingPAN.Location = New System.Drawing.Point(3, 53)
        Me.cboPendingPAN.Name = "cboPendingPAN"
        Me.cboPendingPAN.Size = New System.Drawing.Size(268, 24)
        Me.cboPendingPAN.TabIndex = 1
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssesseeNo.Location = New System.Drawing.Point(204, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 15)
        Me.lblAssesseeNo.TabIndex = 426
        Me.lblAssesseeNo.Text = "ANO"
        Me.lblAssesseeNo.Visible = False
        '
        'txtTAN
        '
        Me.txtTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAN.Location = New System.Drawing.Point(483, 53)
        Me.txtTAN.MaxLength = 10
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(137, 22)
        Me.txtTAN.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(277, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(209, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Tax Deduction Account No. (TAN)"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(283, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(306, 28)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Form for Changes or Correction in TAN data for TAN allotted under section 203A of" & _
            " the Income Tax Act, 1961"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(320, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(221, 20)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "TAN Data Correction Form"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cboState)
        Me.Panel2.Controls.Add(Me.txtPlace)
        Me.Panel2.Controls.Add(Me.txtVerificationDay)
        Me.Panel2.Controls.Add(Me.Label66)
        Me.Panel2.Controls.Add(Me.txtVerificationCapacity)
        Me.Panel2.Controls.Add(Me.txtVerificationName)
        Me.Panel2.Controls.Add(Me.Label65)
        Me.Panel2.Controls.Add(Me.Label64)
        Me.Panel2.Controls.Add(Me.Label63)
        Me.Panel2.Controls.Add(Me.Label62)
        Me.Panel2.Controls.Add(Me.Label61)
        Me.Panel2.Controls.Add(Me.txtTAN4)
        Me.Panel2.Controls.Add(Me.txtTAN2)
        Me.Panel2.Controls.Add(Me.txtTAN3)
        Me.Panel2.Controls.Add(Me.txtTAN1)
        Me.Panel2.Controls.Add(Me.chk6)
        Me.Panel2.Controls.Add(Me.txtPAN)
        Me.Panel2.Controls.Add(Me.chk5)
        Me.Panel2.Controls.Add(Me.chkNationality2)
        Me.Panel2.Controls.Add(Me.chkNationality1)
        Me.Panel2.Controls.Add(Me.Label59)
        Me.Panel2.Controls.Add(Me.chk4)
        Me.Panel2.Controls.Add(Me.txtEmail2)
        Me.Panel2.Controls.Add(Me.txtEmail1)
        Me.Panel2.Controls.Add(Me.txtTelNo)
        Me.Panel2.Controls.Add(Me.txtSTDNo)
        Me.Panel2.Controls.Add(Me.txtPIN)
        Me.Panel2.Controls.Add(Me.txtCity)
        Me.Panel2.Controls.Add(Me.txtArea)
        Me.Panel2.Controls.Add(Me.txtRoad)
        Me.Panel2.Controls.Add(Me.txtPremises)
        Me.Panel2.Controls.Add(Me.Label58)
        Me.Panel2.Controls.Add(Me.Label57)
        Me.Panel2.Controls.Add(Me.Label56)
        Me.Panel2.Controls.Add(Me.Label55)
        Me.Panel2.Controls.Add(Me.Label54)
        Me.Panel2.Controls.Add(Me.Label53)
        Me.Panel2.Controls.Add(Me.Label52)
        Me.Panel2.Controls.Add(Me.Label51)
        Me.Panel2.Controls.Add(Me.Label50)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.txtFlat)
        Me.Panel2.Controls.Add(Me.chk3)
        Me.Panel2.Controls.Add(Me.txtFirmBranchLocation)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.txtFirmBranchName)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.txtFirmName)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.txtBussLocation)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.txtBussMiddleName)
        Me.Panel2.Controls.Add(Me.txtBussFirstName)
        Me.Panel2.Controls.Add(Me.txtBussLastName)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Controls.Add(Me.chkIndividualBranchPrefixTick3)
        Me.Panel2.Controls.Add(Me.chkIndividualBranchPrefixTick2)
        Me.Panel2.Controls.Add(Me.chkIndividualBranchPrefixTick1)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.chkIndividualHUFBranch2)
        Me.Panel2.Controls.Add(Me.chkIndividualHUFBranch1)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.txtIndividualMiddleName)
        Me.Panel2.Controls.Add(Me.txtIndividualFirstName)
        Me.Panel2.Controls.Add(Me.txtIndividualLastName)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.chkIndividualPrefixTick3)
        Me.Panel2.Controls.Add(Me.chkIndividualPrefixTick2)
        Me.Panel2.Controls.Add(Me.chkIndividualPrefixTick1)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.txtBranchPersonResponsible)
        Me.Panel2.Controls.Add(Me.txtBranchLocation)
        Me.Panel2.Controls.Add(Me.txtBranchCoDivision)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.txtBranchCoName)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.chkCoBranchDivision4)
        Me.Panel2.Controls.Add(Me.chkCoBranchDivision3)
        Me.Panel2.Controls.Add(Me.chkIndividualHUF2)
        Me.Panel2.Controls.Add(Me.chkCoBranchDivision2)
        Me.Panel2.Controls.Add(Me.chkIndividualHUF1)
        Me.Panel2.Controls.Add(Me.chkCoBranchDivision1)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.txtCoPersonResponsible)
        Me.Panel2.Controls.Add(Me.txtCoName)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.chkCompany4)
        Me.Panel2.Controls.Add(Me.chkCompany3)
        Me.Panel2.Controls.Add(Me.chkCompany2)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.txtSAPersonResponsible)
        Me.Panel2.Controls.Add(Me.txtSAOrganisation)
        Me.Panel2.Controls.Add(Me.txtSAOffice)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.chkCompany1)
        Me.Panel2.Controls.Add(Me.chkStatutoryAutonomous2)
        Me.Panel2.Controls.Add(Me.chkStatutoryAutonomous1)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.txtGovtPersonResponsible)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtGovtMinistry)
        Me.Panel2.Controls.Add(Me.txtGovtDept)
        Me.Panel2.Controls.Add(Me.txtGovtOrgansation)
        Me.Panel2.Controls.Add(Me.txtGovtOffice)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.chkCentralStateGovt4)
        Me.Panel2.Controls.Add(Me.chkCentralStateGovt2)
        Me.Panel2.Controls.Add(Me.chkCentralStateGovt3)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.chkCentralStateGovt1)
        Me.Panel2.Controls.Add(Me.chk2)
        Me.Panel2.Controls.Add(Me.chkDeductorFirmBranch)
        Me.Panel2.Controls.Add(Me.chkDeductorFirm)
        Me.Panel2.Controls.Add(Me.chkDeductorIndividualBuss)
        Me.Panel2.Controls.Add(Me.chkDeductorIndividual)
        Me.Panel2.Controls.Add(Me.chkDeductorCoBranch)
        Me.Panel2.Controls.Add(Me.chkDeductorCompany)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.chkDeductorCG)
        Me.Panel2.Controls.Add(Me.chkDeductorStatutory)
        Me.Panel2.Controls.Add(Me.chk1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 83)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1016, 410)
        Me.Panel2.TabIndex = 0
        '
        'cboState
        '
        Me.cboState.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboState.FormattingEnabled = True
        Me.cboState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATISHGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL"})
        Me.cboState.Location = New System.Drawing.Point(627, 1194)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(281, 24)
        Me.cboState.TabIndex = 145
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtPlace.Location = New System.Drawing.Point(295, 1458)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(149, 21)
        Me.txtPlace.TabIndex = 92
        '
        'txtVerificationDay
        '
        Me.txtVerificationDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationDay.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtVerificationDay.Location = New System.Drawing.Point(127, 1457)
        Me.txtVerificationDay.Name = "txtVerificationDay"
        Me.txtVerificationDay.Size = New System.Drawing.Size(149, 21)
        Me.txtVerificationDay.TabIndex = 91
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(17, 1460)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(456, 16)
        Me.Label66.TabIndex = 143
        Me.Label66.Text = "Verified today the                                                    at                                                           "
        '
        'txtVerificationCapacity
        '
        Me.txtVerificationCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationCapacity.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtVerificationCapacity.Location = New System.Drawing.Point(724, 1418)
        Me.txtVerificationCapacity.Name = "txtVerificationCapacity"
        Me.txtVerificationCapacity.Size = New System.Drawing.Size(184, 21)
        Me.txtVerificationCapacity.TabIndex = 90
        '
        'txtVerificationName
        '
        Me.txtVerificationName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtVerificationName.Location = New System.Drawing.Point(61, 1417)
        Me.txtVerificationName.Name = "txtVerificationName"
        Me.txtVerificationName.Size = New System.Drawing.Size(519, 21)
        Me.txtVerificationName.TabIndex = 89
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(15, 1419)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(708, 32)
        Me.Label65.TabIndex = 93
        Me.Label65.Text = resources.GetString("Label65.Text")
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(555, 1367)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(46, 16)
        Me.Label64.TabIndex = 141
        Me.Label64.Text = "TAN 4"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(555, 1346)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(46, 16)
        Me.Label63.TabIndex = 140
        Me.Label63.Text = "TAN 3"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(126, 1366)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(46, 16)
        Me.Label62.TabIndex = 139
        Me.Label62.Text = "TAN 2"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(126, 1344)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(46, 16)
        Me.Label61.TabIndex = 138
        Me.Label61.Text = "TAN 1"
        '
        'txtTAN4
        '
        Me.txtTAN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTAN4.Location = New System.Drawing.Point(627, 1364)
        Me.txtTAN4.MaxLength = 10
        Me.txtTAN4.Name = "txtTAN4"
        Me.txtTAN4.Size = New System.Drawing.Size(279, 21)
        Me.txtTAN4.TabIndex = 88
        '
        'txtTAN2
        '
        Me.txtTAN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTAN2.Location = New System.Drawing.Point(181, 1364)
        Me.txtTAN2.MaxLength = 10
        Me.txtTAN2.Name = "txtTAN2"
        Me.txtTAN2.Size = New System.Drawing.Size(242, 21)
        Me.txtTAN2.TabIndex = 86
        '
        'txtTAN3
        '
        Me.txtTAN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTAN3.Location = New System.Drawing.Point(627, 1341)
        Me.txtTAN3.MaxLength = 10
        Me.txtTAN3.Name = "txtTAN3"
        Me.txtTAN3.Size = New System.Drawing.Size(279, 21)
        Me.txtTAN3.TabIndex = 87
        '
        'txtTAN1
        '
        Me.txtTAN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTAN1.Location = New System.Drawing.Point(181, 1341)
        Me.txtTAN1.MaxLength = 10
        Me.txtTAN1.Name = "txtTAN1"
        Me.txtTAN1.Size = New System.Drawing.Size(242, 21)
        Me.txtTAN1.TabIndex = 85
        '
        'chk6
        '
        Me.chk6.AutoSize = True
        Me.chk6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk6.Location = New System.Drawing.Point(20, 1315)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(794, 20)
        Me.chk6.TabIndex = 84
        Me.chk6.Text = "6. Mention other Tax Deduction Account Number (TAN/s) allotted to you, that need" & _
            " to be surrendered / cancelled"
        Me.chk6.UseVisualStyleBackColor = True
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtPAN.Location = New System.Drawing.Point(627, 1289)
        Me.txtPAN.MaxLength = 10
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(279, 21)
        Me.txtPAN.TabIndex = 83
        '
        'chk5
        '
        Me.chk5.AutoSize = True
        Me.chk5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk5.Location = New System.Drawing.Point(20, 1289)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(502, 20)
        Me.chk5.TabIndex = 82
        Me.chk5.Text = "5. Permanent Account Number (PAN) - ( specify wherever applicable )"
        Me.chk5.UseVisualStyleBackColor = True
        '
        'chkNationality2
        '
        Me.chkNationality2.AutoSize = True
        Me.chkNationality2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNationality2.Location = New System.Drawing.Point(510, 1270)
        Me.chkNationality2.Name = "chkNationality2"
        Me.chkNationality2.Size = New System.Drawing.Size(70, 20)
        Me.chkNationality2.TabIndex = 81
        Me.chkNationality2.Text = "Foreign"
        Me.chkNationality2.UseVisualStyleBackColor = True
        '
        'chkNationality1
        '
        Me.chkNationality1.AutoSize = True
        Me.chkNationality1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNationality1.Location = New System.Drawing.Point(415, 1270)
        Me.chkNationality1.Name = "chkNationality1"
        Me.chkNationality1.Size = New System.Drawing.Size(60, 20)
        Me.chkNationality1.TabIndex = 80
        Me.chkNationality1.Text = "Indian"
        Me.chkNationality1.UseVisualStyleBackColor = True
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(219, 1270)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(190, 16)
        Me.Label59.TabIndex = 137
        Me.Label59.Text = "Tick the appropriate category :"
        '
        'chk4
        '
        Me.chk4.AutoSize = True
        Me.chk4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk4.Location = New System.Drawing.Point(20, 1268)
        Me.chk4.Name = "chk4"
        Me.chk4.Size = New System.Drawing.Size(202, 20)
        Me.chk4.TabIndex = 79
        Me.chk4.Text = "4. Nationality of Deductor "
        Me.chk4.UseVisualStyleBackColor = True
        '
        'txtEmail2
        '
        Me.txtEmail2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtEmail2.Location = New System.Drawing.Point(627, 1241)
        Me.txtEmail2.Name = "txtEmail2"
        Me.txtEmail2.Size = New System.Drawing.Size(279, 21)
        Me.txtEmail2.TabIndex = 78
        '
        'txtEmail1
        '
        Me.txtEmail1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtEmail1.Location = New System.Drawing.Point(182, 1241)
        Me.txtEmail1.Name = "txtEmail1"
        Me.txtEmail1.Size = New System.Drawing.Size(241, 21)
        Me.txtEmail1.TabIndex = 77
        '
        'txtTelNo
        '
        Me.txtTelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTelNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTelNo.Location = New System.Drawing.Point(774, 1219)
        Me.txtTelNo.Name = "txtTelNo"
        Me.txtTelNo.Size = New System.Drawing.Size(132, 21)
        Me.txtTelNo.TabIndex = 76
        '
        'txtSTDNo
        '
        Me.txtSTDNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSTDNo.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtSTDNo.Location = New System.Drawing.Point(627, 1219)
        Me.txtSTDNo.Name = "txtSTDNo"
        Me.txtSTDNo.Size = New System.Drawing.Size(73, 21)
        Me.txtSTDNo.TabIndex = 75
        '
        'txtPIN
        '
        Me.txtPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPIN.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtPIN.Location = New System.Drawing.Point(182, 1218)
        Me.txtPIN.Name = "txtPIN"
        Me.txtPIN.Size = New System.Drawing.Size(241, 21)
        Me.txtPIN.TabIndex = 74
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtCity.Location = New System.Drawing.Point(182, 1195)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(241, 21)
        Me.txtCity.TabIndex = 72
        '
        'txtArea
        '
        Me.txtArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArea.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtArea.Location = New System.Drawing.Point(627, 1172)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(279, 21)
        Me.txtArea.TabIndex = 71
        '
        'txtRoad
        '
        Me.txtRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoad.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtRoad.Location = New System.Drawing.Point(182, 1172)
        Me.txtRoad.Name = "txtRoad"
        Me.txtRoad.Size = New System.Drawing.Size(241, 21)
        Me.txtRoad.TabIndex = 70
        '
        'txtPremises
        '
        Me.txtPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPremises.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtPremises.Location = New System.Drawing.Point(627, 1150)
        Me.txtPremises.Name = "txtPremises"
        Me.txtPremises.Size = New System.Drawing.Size(279, 21)
        Me.txtPremises.TabIndex = 69
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(400, 1398)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(86, 16)
        Me.Label58.TabIndex = 142
        Me.Label58.Text = "Verification"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(40, 1243)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(62, 16)
        Me.Label57.TabIndex = 130
        Me.Label57.Text = "E-mail ID"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(706, 1221)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(71, 16)
        Me.Label56.TabIndex = 136
        Me.Label56.Text = "Phone No."
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(549, 1221)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(72, 16)
        Me.Label55.TabIndex = 131
        Me.Label55.Text = "STD Code"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(443, 1221)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(98, 16)
        Me.Label54.TabIndex = 129
        Me.Label54.Text = "Telephone No."
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(38, 1220)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(66, 16)
        Me.Label53.TabIndex = 135
        Me.Label53.Text = "PIN Code"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(443, 1196)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(137, 16)
        Me.Label52.TabIndex = 134
        Me.Label52.Text = "State / Union Territory"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(38, 1197)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(123, 16)
        Me.Label51.TabIndex = 128
        Me.Label51.Text = "Town / City / District"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(443, 1174)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(93, 16)
        Me.Label50.TabIndex = 133
        Me.Label50.Text = "Area / Locality"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(38, 1174)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(127, 16)
        Me.Label49.TabIndex = 127
        Me.Label49.Text = "Road / Street / Lane"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(443, 1150)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(177, 16)
        Me.Label48.TabIndex = 132
        Me.Label48.Text = "Name of Premises / Building"
        '
        'txtFlat
        '
        Me.txtFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFlat.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFlat.Location = New System.Drawing.Point(182, 1150)
        Me.txtFlat.Name = "txtFlat"
        Me.txtFlat.Size = New System.Drawing.Size(241, 21)
        Me.txtFlat.TabIndex = 68
        '
        'chk3
        '
        Me.chk3.AutoSize = True
        Me.chk3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk3.Location = New System.Drawing.Point(20, 1129)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(98, 20)
        Me.chk3.TabIndex = 67
        Me.chk3.Text = "3. Address"
        Me.chk3.UseVisualStyleBackColor = True
        '
        'txtFirmBranchLocation
        '
        Me.txtFirmBranchLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirmBranchLocation.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFirmBranchLocation.Location = New System.Drawing.Point(301, 1108)
        Me.txtFirmBranchLocation.Name = "txtFirmBranchLocation"
        Me.txtFirmBranchLocation.Size = New System.Drawing.Size(605, 21)
        Me.txtFirmBranchLocation.TabIndex = 66
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(40, 1110)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(164, 16)
        Me.Label47.TabIndex = 126
        Me.Label47.Text = "Name / Location of branch"
        '
        'txtFirmBranchName
        '
        Me.txtFirmBranchName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirmBranchName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFirmBranchName.Location = New System.Drawing.Point(301, 1086)
        Me.txtFirmBranchName.Name = "txtFirmBranchName"
        Me.txtFirmBranchName.Size = New System.Drawing.Size(605, 21)
        Me.txtFirmBranchName.TabIndex = 65
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(35, 1067)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(867, 16)
        Me.Label46.TabIndex = 64
        Me.Label46.Text = "(h) Branch of Firm / Association of persons / Association of Persons (Trusts) / B" & _
            "ody of Individuals / Artificial Juridical Person :"
        '
        'txtFirmName
        '
        Me.txtFirmName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirmName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtFirmName.Location = New System.Drawing.Point(301, 1043)
        Me.txtFirmName.Name = "txtFirmName"
        Me.txtFirmName.Size = New System.Drawing.Size(605, 21)
        Me.txtFirmName.TabIndex = 63
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(35, 1024)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(798, 16)
        Me.Label45.TabIndex = 62
        Me.Label45.Text = "(g) Firm / Association of persons / Association of persons (Trusts) / Body of Ind" & _
            "ividuals / Artificial Juridical Person :"
        '
        'txtBussLocation
        '
        Me.txtBussLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBussLocation.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtBussLocation.Location = New System.Drawing.Point(301, 990)
        Me.txtBussLocation.Name = "txtBussLocation"
        Me.txtBussLocation.Size = New System.Drawing.Size(605, 21)
        Me.txtBussLocation.TabIndex = 61
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(39, 992)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(164, 16)
        Me.Label44.TabIndex = 95
        Me.Label44.Text = "Name / Location of branch"
        '
        'txtBussMiddleName
        '
        Me.txtBussMiddleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBussMiddleName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtBussMiddleName.Location = New System.Drawing.Point(301, 967)
        Me.txtBussMiddleName.Name = "txtBussMiddleName"
        Me.txtBussMiddleName.Size = New System.Drawing.Size(605, 21)
        Me.txtBussMiddleName.TabIndex = 60
        '
        'txtBussFirstName
        '
        Me.txtBussFirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBussFirstName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtBussFirstName.Location = New System.Drawing.Point(301, 944)
        Me.txtBussFirstName.Name = "txtBussFirstName"
        Me.txtBussFirstName.Size = New System.Drawing.Size(605, 21)
        Me.txtBussFirstName.TabIndex = 59
        '
        'txtBussLastName
        '
        Me.txtBussLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBussLastName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtBussLastName.Location = New System.Drawing.Point(301, 921)
        Me.txtBussLastName.Name = "txtBussLastName"
        Me.txtBussLastName.Size = New System.Drawing.Size(605, 21)
        Me.txtBussLastName.TabIndex = 58
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(38, 969)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(86, 16)
        Me.Label41.TabIndex = 96
        Me.Label41.Text = "Middle name"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(38, 946)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(70, 16)
        Me.Label42.TabIndex = 97
        Me.Label42.Text = "First name"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(38, 923)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(134, 16)
        Me.Label43.TabIndex = 98
        Me.Label43.Text = "Last name / Surname"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkIndividualBranchPrefixTick3
        '
        Me.chkIndividualBranchPrefixTick3.AutoSize = True
        Me.chkIndividualBranchPrefixTick3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualBranchPrefixTick3.Location = New System.Drawing.Point(474, 902)
        Me.chkIndividualBranchPrefixTick3.Name = "chkIndividualBranchPrefixTick3"
        Me.chkIndividualBranchPrefixTick3.Size = New System.Drawing.Size(65, 20)
        Me.chkIndividualBranchPrefixTick3.TabIndex = 57
        Me.chkIndividualBranchPrefixTick3.Text = "Kumari"
        Me.chkIndividualBranchPrefixTick3.UseVisualStyleBackColor = True
        '
        'chkIndividualBranchPrefixTick2
        '
        Me.chkIndividualBranchPrefixTick2.AutoSize = True
        Me.chkIndividualBranchPrefixTick2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualBranchPrefixTick2.Location = New System.Drawing.Point(402, 902)
        Me.chkIndividualBranchPrefixTick2.Name = "chkIndividualBranchPrefixTick2"
        Me.chkIndividualBranchPrefixTick2.Size = New System.Drawing.Size(50, 20)
        Me.chkIndividualBranchPrefixTick2.TabIndex = 56
        Me.chkIndividualBranchPrefixTick2.Text = "Smt."
        Me.chkIndividualBranchPrefixTick2.UseVisualStyleBackColor = True
        '
        'chkIndividualBranchPrefixTick1
        '
        Me.chkIndividualBranchPrefixTick1.AutoSize = True
        Me.chkIndividualBranchPrefixTick1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualBranchPrefixTick1.Location = New System.Drawing.Point(331, 901)
        Me.chkIndividualBranchPrefixTick1.Name = "chkIndividualBranchPrefixTick1"
        Me.chkIndividualBranchPrefixTick1.Size = New System.Drawing.Size(50, 20)
        Me.chkIndividualBranchPrefixTick1.TabIndex = 55
        Me.chkIndividualBranchPrefixTick1.Text = "Shri."
        Me.chkIndividualBranchPrefixTick1.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(35, 902)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(272, 16)
        Me.Label40.TabIndex = 54
        Me.Label40.Text = "Title(Tick the appropriate entry for individual)"
        '
        'chkIndividualHUFBranch2
        '
        Me.chkIndividualHUFBranch2.AutoSize = True
        Me.chkIndividualHUFBranch2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualHUFBranch2.Location = New System.Drawing.Point(607, 879)
        Me.chkIndividualHUFBranch2.Name = "chkIndividualHUFBranch2"
        Me.chkIndividualHUFBranch2.Size = New System.Drawing.Size(226, 20)
        Me.chkIndividualHUFBranch2.TabIndex = 53
        Me.chkIndividualHUFBranch2.Text = "Branch of Hindu Undivided Family"
        Me.chkIndividualHUFBranch2.UseVisualStyleBackColor = True
        '
        'chkIndividualHUFBranch1
        '
        Me.chkIndividualHUFBranch1.AutoSize = True
        Me.chkIndividualHUFBranch1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualHUFBranch1.Location = New System.Drawing.Point(301, 879)
        Me.chkIndividualHUFBranch1.Name = "chkIndividualHUFBranch1"
        Me.chkIndividualHUFBranch1.Size = New System.Drawing.Size(197, 20)
        Me.chkIndividualHUFBranch1.TabIndex = 52
        Me.chkIndividualHUFBranch1.Text = "Branch of Individual business"
        Me.chkIndividualHUFBranch1.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(39, 876)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(190, 16)
        Me.Label39.TabIndex = 99
        Me.Label39.Text = "Tick the appropriate category :"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(39, 860)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(671, 16)
        Me.Label38.TabIndex = 51
        Me.Label38.Text = "(f) Branch of Individual Business (Sole proprietorship concern) / Hindu Undivided" & _
            " Family (Karta) :"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(38, 1152)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(138, 16)
        Me.Label37.TabIndex = 94
        Me.Label37.Text = "Flat / Door / Block No."
        '
        'txtIndividualMiddleName
        '
        Me.txtIndividualMiddleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIndividualMiddleName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtIndividualMiddleName.Location = New System.Drawing.Point(301, 836)
        Me.txtIndividualMiddleName.Name = "txtIndividualMiddleName"
        Me.txtIndividualMiddleName.Size = New System.Drawing.Size(605, 21)
        Me.txtIndividualMiddleName.TabIndex = 50
        '
        'txtIndividualFirstName
        '
        Me.txtIndividualFirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIndividualFirstName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtIndividualFirstName.Location = New System.Drawing.Point(301, 813)
        Me.txtIndividualFirstName.Name = "txtIndividualFirstName"
        Me.txtIndividualFirstName.Size = New System.Drawing.Size(605, 21)
        Me.txtIndividualFirstName.TabIndex = 49
        '
        'txtIndividualLastName
        '
        Me.txtIndividualLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIndividualLastName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtIndividualLastName.Location = New System.Drawing.Point(301, 790)
        Me.txtIndividualLastName.Name = "txtIndividualLastName"
        Me.txtIndividualLastName.Size = New System.Drawing.Size(605, 21)
        Me.txtIndividualLastName.TabIndex = 48
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(39, 838)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(86, 16)
        Me.Label36.TabIndex = 100
        Me.Label36.Text = "Middle name"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(39, 815)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(70, 16)
        Me.Label35.TabIndex = 101
        Me.Label35.Text = "First name"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(39, 792)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(134, 16)
        Me.Label34.TabIndex = 102
        Me.Label34.Text = "Last name / Surname"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkIndividualPrefixTick3
        '
        Me.chkIndividualPrefixTick3.AutoSize = True
        Me.chkIndividualPrefixTick3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualPrefixTick3.Location = New System.Drawing.Point(474, 770)
        Me.chkIndividualPrefixTick3.Name = "chkIndividualPrefixTick3"
        Me.chkIndividualPrefixTick3.Size = New System.Drawing.Size(65, 20)
        Me.chkIndividualPrefixTick3.TabIndex = 47
        Me.chkIndividualPrefixTick3.Text = "Kumari"
        Me.chkIndividualPrefixTick3.UseVisualStyleBackColor = True
        '
        'chkIndividualPrefixTick2
        '
        Me.chkIndividualPrefixTick2.AutoSize = True
        Me.chkIndividualPrefixTick2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualPrefixTick2.Location = New System.Drawing.Point(402, 770)
        Me.chkIndividualPrefixTick2.Name = "chkIndividualPrefixTick2"
        Me.chkIndividualPrefixTick2.Size = New System.Drawing.Size(50, 20)
        Me.chkIndividualPrefixTick2.TabIndex = 46
        Me.chkIndividualPrefixTick2.Text = "Smt."
        Me.chkIndividualPrefixTick2.UseVisualStyleBackColor = True
        '
        'chkIndividualPrefixTick1
        '
        Me.chkIndividualPrefixTick1.AutoSize = True
        Me.chkIndividualPrefixTick1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualPrefixTick1.Location = New System.Drawing.Point(331, 770)
        Me.chkIndividualPrefixTick1.Name = "chkIndividualPrefixTick1"
        Me.chkIndividualPrefixTick1.Size = New System.Drawing.Size(50, 20)
        Me.chkIndividualPrefixTick1.TabIndex = 45
        Me.chkIndividualPrefixTick1.Text = "Shri."
        Me.chkIndividualPrefixTick1.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(35, 771)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(272, 16)
        Me.Label33.TabIndex = 44
        Me.Label33.Text = "Title(Tick the appropriate entry for individual)"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(39, 730)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(190, 16)
        Me.Label32.TabIndex = 103
        Me.Label32.Text = "Tick the appropriate category :"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(378, 714)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(351, 16)
        Me.Label31.TabIndex = 108
        Me.Label31.Text = "[for branch of Individual / HUF, please fill details in (f) only ]"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(39, 714)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(342, 16)
        Me.Label30.TabIndex = 41
        Me.Label30.Text = "(e) Individual / Hindu Undivided Family ( Karta ) :"
        '
        'txtBranchPersonResponsible
        '
        Me.txtBranchPersonResponsible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchPersonResponsible.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtBranchPersonResponsible.Location = New System.Drawing.Point(418, 684)
        Me.txtBranchPersonResponsible.Name = "txtBranchPersonResponsible"
        Me.txtBranchPersonResponsible.Size = New System.Drawing.Size(489, 21)
        Me.txtBranchPersonResponsible.TabIndex = 40
        '
        'txtBranchLocation
        '
        Me.txtBranchLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchLocation.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtBranchLocation.Location = New System.Drawing.Point(302, 661)
        Me.txtBranchLocation.Name = "txtBranchLocation"
        Me.txtBranchLocation.Size = New System.Drawing.Size(605, 21)
        Me.txtBranchLocation.TabIndex = 39
        '
        'txtBranchCoDivision
        '
        Me.txtBranchCoDivision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchCoDivision.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtBranchCoDivision.Location = New System.Drawing.Point(302, 638)
        Me.txtBranchCoDivision.Name = "txtBranchCoDivision"
        Me.txtBranchCoDivision.Size = New System.Drawing.Size(605, 21)
        Me.txtBranchCoDivision.TabIndex = 38
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(39, 640)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(110, 16)
        Me.Label29.TabIndex = 106
        Me.Label29.Text = "Name of Division"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(39, 663)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(165, 16)
        Me.Label28.TabIndex = 105
        Me.Label28.Text = "Name / Location of Branch"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(39, 685)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(377, 20)
        Me.Label27.TabIndex = 104
        Me.Label27.Text = "Designation of the person responsible for making the payment"
        '
        'txtBranchCoName
        '
        Me.txtBranchCoName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBranchCoName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtBranchCoName.Location = New System.Drawing.Point(302, 614)
        Me.txtBranchCoName.Name = "txtBranchCoName"
        Me.txtBranchCoName.Size = New System.Drawing.Size(605, 21)
        Me.txtBranchCoName.TabIndex = 37
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(39, 616)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120, 16)
        Me.Label26.TabIndex = 107
        Me.Label26.Text = "Name of Company"
        '
        'chkCoBranchDivision4
        '
        Me.chkCoBranchDivision4.AutoSize = True
        Me.chkCoBranchDivision4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCoBranchDivision4.Location = New System.Drawing.Point(302, 594)
        Me.chkCoBranchDivision4.Name = "chkCoBranchDivision4"
        Me.chkCoBranchDivision4.Size = New System.Drawing.Size(194, 20)
        Me.chkCoBranchDivision4.TabIndex = 36
        Me.chkCoBranchDivision4.Text = "Title (M/s.) Tick, if applicable"
        Me.chkCoBranchDivision4.UseVisualStyleBackColor = True
        '
        'chkCoBranchDivision3
        '
        Me.chkCoBranchDivision3.AutoSize = True
        Me.chkCoBranchDivision3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCoBranchDivision3.Location = New System.Drawing.Point(42, 593)
        Me.chkCoBranchDivision3.Name = "chkCoBranchDivision3"
        Me.chkCoBranchDivision3.Size = New System.Drawing.Size(117, 20)
        Me.chkCoBranchDivision3.TabIndex = 35
        Me.chkCoBranchDivision3.Text = "Other Company"
        Me.chkCoBranchDivision3.UseVisualStyleBackColor = True
        '
        'chkIndividualHUF2
        '
        Me.chkIndividualHUF2.AutoSize = True
        Me.chkIndividualHUF2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualHUF2.Location = New System.Drawing.Point(280, 749)
        Me.chkIndividualHUF2.Name = "chkIndividualHUF2"
        Me.chkIndividualHUF2.Size = New System.Drawing.Size(167, 20)
        Me.chkIndividualHUF2.TabIndex = 43
        Me.chkIndividualHUF2.Text = "Hindu Undivided Family"
        Me.chkIndividualHUF2.UseVisualStyleBackColor = True
        '
        'chkCoBranchDivision2
        '
        Me.chkCoBranchDivision2.AutoSize = True
        Me.chkCoBranchDivision2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCoBranchDivision2.Location = New System.Drawing.Point(483, 567)
        Me.chkCoBranchDivision2.Name = "chkCoBranchDivision2"
        Me.chkCoBranchDivision2.Size = New System.Drawing.Size(412, 20)
        Me.chkCoBranchDivision2.TabIndex = 34
        Me.chkCoBranchDivision2.Text = "Government Company /Corporation established under a State Act"
        Me.chkCoBranchDivision2.UseVisualStyleBackColor = True
        '
        'chkIndividualHUF1
        '
        Me.chkIndividualHUF1.AutoSize = True
        Me.chkIndividualHUF1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualHUF1.Location = New System.Drawing.Point(42, 749)
        Me.chkIndividualHUF1.Name = "chkIndividualHUF1"
        Me.chkIndividualHUF1.Size = New System.Drawing.Size(81, 20)
        Me.chkIndividualHUF1.TabIndex = 42
        Me.chkIndividualHUF1.Text = "Individual"
        Me.chkIndividualHUF1.UseVisualStyleBackColor = True
        '
        'chkCoBranchDivision1
        '
        Me.chkCoBranchDivision1.AutoSize = True
        Me.chkCoBranchDivision1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCoBranchDivision1.Location = New System.Drawing.Point(42, 567)
        Me.chkCoBranchDivision1.Name = "chkCoBranchDivision1"
        Me.chkCoBranchDivision1.Size = New System.Drawing.Size(426, 20)
        Me.chkCoBranchDivision1.TabIndex = 33
        Me.chkCoBranchDivision1.Text = "Government Company / Corporation established under a Central Act"
        Me.chkCoBranchDivision1.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(296, 548)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(190, 16)
        Me.Label25.TabIndex = 109
        Me.Label25.Text = "Tick the appropriate category :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(39, 548)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(255, 16)
        Me.Label24.TabIndex = 32
        Me.Label24.Text = "(d) Branch / Division of a Company :"
        '
        'txtCoPersonResponsible
        '
        Me.txtCoPersonResponsible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoPersonResponsible.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtCoPersonResponsible.Location = New System.Drawing.Point(418, 527)
        Me.txtCoPersonResponsible.Name = "txtCoPersonResponsible"
        Me.txtCoPersonResponsible.Size = New System.Drawing.Size(489, 21)
        Me.txtCoPersonResponsible.TabIndex = 31
        '
        'txtCoName
        '
        Me.txtCoName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoName.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtCoName.Location = New System.Drawing.Point(302, 504)
        Me.txtCoName.Name = "txtCoName"
        Me.txtCoName.Size = New System.Drawing.Size(605, 21)
        Me.txtCoName.TabIndex = 30
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(39, 527)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(377, 21)
        Me.Label23.TabIndex = 110
        Me.Label23.Text = "Designation of the person responsible for making the payment"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(38, 506)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 16)
        Me.Label17.TabIndex = 111
        Me.Label17.Text = "Name of Company"
        '
        'chkCompany4
        '
        Me.chkCompany4.AutoSize = True
        Me.chkCompany4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCompany4.Location = New System.Drawing.Point(302, 483)
        Me.chkCompany4.Name = "chkCompany4"
        Me.chkCompany4.Size = New System.Drawing.Size(194, 20)
        Me.chkCompany4.TabIndex = 29
        Me.chkCompany4.Text = "Title (M/s.) Tick, if applicable"
        Me.chkCompany4.UseVisualStyleBackColor = True
        '
        'chkCompany3
        '
        Me.chkCompany3.AutoSize = True
        Me.chkCompany3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCompany3.Location = New System.Drawing.Point(42, 483)
        Me.chkCompany3.Name = "chkCompany3"
        Me.chkCompany3.Size = New System.Drawing.Size(117, 20)
        Me.chkCompany3.TabIndex = 28
        Me.chkCompany3.Text = "Other Company"
        Me.chkCompany3.UseVisualStyleBackColor = True
        '
        'chkCompany2
        '
        Me.chkCompany2.AutoSize = True
        Me.chkCompany2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCompany2.Location = New System.Drawing.Point(474, 457)
        Me.chkCompany2.Name = "chkCompany2"
        Me.chkCompany2.Size = New System.Drawing.Size(415, 20)
        Me.chkCompany2.TabIndex = 27
        Me.chkCompany2.Text = "Government Company / Corporation established under a State Act"
        Me.chkCompany2.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(39, 438)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(190, 16)
        Me.Label21.TabIndex = 112
        Me.Label21.Text = "Tick the appropriate category :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(39, 411)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(103, 16)
        Me.Label20.TabIndex = 25
        Me.Label20.Text = "(c) Company :"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(38, 383)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(378, 19)
        Me.Label19.TabIndex = 113
        Me.Label19.Text = "Designation of the person responsible for making the payment"
        '
        'txtSAPersonResponsible
        '
        Me.txtSAPersonResponsible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSAPersonResponsible.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtSAPersonResponsible.Location = New System.Drawing.Point(418, 382)
        Me.txtSAPersonResponsible.Name = "txtSAPersonResponsible"
        Me.txtSAPersonResponsible.Size = New System.Drawing.Size(489, 21)
        Me.txtSAPersonResponsible.TabIndex = 24
        '
        'txtSAOrganisation
        '
        Me.txtSAOrganisation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSAOrganisation.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtSAOrganisation.Location = New System.Drawing.Point(302, 360)
        Me.txtSAOrganisation.Name = "txtSAOrganisation"
        Me.txtSAOrganisation.Size = New System.Drawing.Size(605, 21)
        Me.txtSAOrganisation.TabIndex = 23
        '
        'txtSAOffice
        '
        Me.txtSAOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSAOffice.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtSAOffice.Location = New System.Drawing.Point(302, 338)
        Me.txtSAOffice.Name = "txtSAOffice"
        Me.txtSAOffice.Size = New System.Drawing.Size(605, 21)
        Me.txtSAOffice.TabIndex = 22
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(39, 362)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(138, 16)
        Me.Label18.TabIndex = 114
        Me.Label18.Text = "Name of Organisation"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(140, 406)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(820, 32)
        Me.Label16.TabIndex = 125
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(38, 340)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 16)
        Me.Label15.TabIndex = 115
        Me.Label15.Text = "Name of Office"
        '
        'chkCompany1
        '
        Me.chkCompany1.AutoSize = True
        Me.chkCompany1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCompany1.Location = New System.Drawing.Point(42, 457)
        Me.chkCompany1.Name = "chkCompany1"
        Me.chkCompany1.Size = New System.Drawing.Size(426, 20)
        Me.chkCompany1.TabIndex = 26
        Me.chkCompany1.Text = "Government Company / Corporation established under a Central Act"
        Me.chkCompany1.UseVisualStyleBackColor = True
        '
        'chkStatutoryAutonomous2
        '
        Me.chkStatutoryAutonomous2.AutoSize = True
        Me.chkStatutoryAutonomous2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatutoryAutonomous2.Location = New System.Drawing.Point(189, 312)
        Me.chkStatutoryAutonomous2.Name = "chkStatutoryAutonomous2"
        Me.chkStatutoryAutonomous2.Size = New System.Drawing.Size(134, 20)
        Me.chkStatutoryAutonomous2.TabIndex = 21
        Me.chkStatutoryAutonomous2.Text = "Autonomous Body"
        Me.chkStatutoryAutonomous2.UseVisualStyleBackColor = True
        '
        'chkStatutoryAutonomous1
        '
        Me.chkStatutoryAutonomous1.AutoSize = True
        Me.chkStatutoryAutonomous1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatutoryAutonomous1.Location = New System.Drawing.Point(42, 312)
        Me.chkStatutoryAutonomous1.Name = "chkStatutoryAutonomous1"
        Me.chkStatutoryAutonomous1.Size = New System.Drawing.Size(111, 20)
        Me.chkStatutoryAutonomous1.TabIndex = 20
        Me.chkStatutoryAutonomous1.Text = "Statutory Body"
        Me.chkStatutoryAutonomous1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(293, 293)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(190, 16)
        Me.Label14.TabIndex = 116
        Me.Label14.Text = "Tick the appropriate category :"
        '
        'txtGovtPersonResponsible
        '
        Me.txtGovtPersonResponsible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGovtPersonResponsible.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtGovtPersonResponsible.Location = New System.Drawing.Point(418, 263)
        Me.txtGovtPersonResponsible.Name = "txtGovtPersonResponsible"
        Me.txtGovtPersonResponsible.Size = New System.Drawing.Size(489, 21)
        Me.txtGovtPersonResponsible.TabIndex = 18
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(37, 268)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(375, 16)
        Me.Label13.TabIndex = 117
        Me.Label13.Text = "Designation of the person responsible for making the payment"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(37, 293)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(250, 16)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "(b) Statutory / Autonomous bodies :"
        '
        'txtGovtMinistry
        '
        Me.txtGovtMinistry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGovtMinistry.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtGovtMinistry.Location = New System.Drawing.Point(302, 241)
        Me.txtGovtMinistry.Name = "txtGovtMinistry"
        Me.txtGovtMinistry.Size = New System.Drawing.Size(605, 21)
        Me.txtGovtMinistry.TabIndex = 17
        '
        'txtGovtDept
        '
        Me.txtGovtDept.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGovtDept.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtGovtDept.Location = New System.Drawing.Point(302, 219)
        Me.txtGovtDept.Name = "txtGovtDept"
        Me.txtGovtDept.Size = New System.Drawing.Size(605, 21)
        Me.txtGovtDept.TabIndex = 16
        '
        'txtGovtOrgansation
        '
        Me.txtGovtOrgansation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGovtOrgansation.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtGovtOrgansation.Location = New System.Drawing.Point(302, 197)
        Me.txtGovtOrgansation.Name = "txtGovtOrgansation"
        Me.txtGovtOrgansation.Size = New System.Drawing.Size(605, 21)
        Me.txtGovtOrgansation.TabIndex = 15
        '
        'txtGovtOffice
        '
        Me.txtGovtOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGovtOffice.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGovtOffice.Location = New System.Drawing.Point(302, 175)
        Me.txtGovtOffice.Name = "txtGovtOffice"
        Me.txtGovtOffice.Size = New System.Drawing.Size(605, 21)
        Me.txtGovtOffice.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(38, 243)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(107, 16)
        Me.Label11.TabIndex = 118
        Me.Label11.Text = "Name of Ministry"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(38, 221)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(132, 16)
        Me.Label10.TabIndex = 119
        Me.Label10.Text = "Name of Department"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(38, 199)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(138, 16)
        Me.Label9.TabIndex = 120
        Me.Label9.Text = "Name of Organisation"
        '
        'chkCentralStateGovt4
        '
        Me.chkCentralStateGovt4.AutoSize = True
        Me.chkCentralStateGovt4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCentralStateGovt4.Location = New System.Drawing.Point(542, 149)
        Me.chkCentralStateGovt4.Name = "chkCentralStateGovt4"
        Me.chkCentralStateGovt4.Size = New System.Drawing.Size(187, 20)
        Me.chkCentralStateGovt4.TabIndex = 13
        Me.chkCentralStateGovt4.Text = "Local Authority (State Govt.)"
        Me.chkCentralStateGovt4.UseVisualStyleBackColor = True
        '
        'chkCentralStateGovt2
        '
        Me.chkCentralStateGovt2.AutoSize = True
        Me.chkCentralStateGovt2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCentralStateGovt2.Location = New System.Drawing.Point(330, 149)
        Me.chkCentralStateGovt2.Name = "chkCentralStateGovt2"
        Me.chkCentralStateGovt2.Size = New System.Drawing.Size(195, 20)
        Me.chkCentralStateGovt2.TabIndex = 12
        Me.chkCentralStateGovt2.Text = "Local Authority (Central Govt)"
        Me.chkCentralStateGovt2.UseVisualStyleBackColor = True
        '
        'chkCentralStateGovt3
        '
        Me.chkCentralStateGovt3.AutoSize = True
        Me.chkCentralStateGovt3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCentralStateGovt3.Location = New System.Drawing.Point(189, 149)
        Me.chkCentralStateGovt3.Name = "chkCentralStateGovt3"
        Me.chkCentralStateGovt3.Size = New System.Drawing.Size(131, 20)
        Me.chkCentralStateGovt3.TabIndex = 11
        Me.chkCentralStateGovt3.Text = "State Government"
        Me.chkCentralStateGovt3.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(293, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(190, 16)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "Tick the appropriate category :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(38, 177)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 121
        Me.Label8.Text = "Name of Office"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(38, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(224, 16)
        Me.Label7.TabIndex = 123
        Me.Label7.Text = "(a) Central / State Government :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(121, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(368, 16)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "(Fill only one of the columns 'a' to 'h' whichever is applicable.)"
        '
        'chkCentralStateGovt1
        '
        Me.chkCentralStateGovt1.AutoSize = True
        Me.chkCentralStateGovt1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCentralStateGovt1.Location = New System.Drawing.Point(41, 149)
        Me.chkCentralStateGovt1.Name = "chkCentralStateGovt1"
        Me.chkCentralStateGovt1.Size = New System.Drawing.Size(142, 20)
        Me.chkCentralStateGovt1.TabIndex = 10
        Me.chkCentralStateGovt1.Text = "Central Government"
        Me.chkCentralStateGovt1.UseVisualStyleBackColor = True
        '
        'chk2
        '
        Me.chk2.AutoSize = True
        Me.chk2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk2.Location = New System.Drawing.Point(20, 107)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(98, 20)
        Me.chk2.TabIndex = 9
        Me.chk2.Text = "2. Name : -"
        Me.chk2.UseVisualStyleBackColor = True
        '
        'chkDeductorFirmBranch
        '
        Me.chkDeductorFirmBranch.AutoSize = True
        Me.chkDeductorFirmBranch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDeductorFirmBranch.Location = New System.Drawing.Point(418, 81)
        Me.chkDeductorFirmBranch.Name = "chkDeductorFirmBranch"
        Me.chkDeductorFirmBranch.Size = New System.Drawing.Size(578, 20)
        Me.chkDeductorFirmBranch.TabIndex = 8
        Me.chkDeductorFirmBranch.Text = "h) Branch of Firm/Association of Persons(Trusts)/Body of Individuals/Artificial J" & _
            "uridicial Person"
        Me.chkDeductorFirmBranch.UseVisualStyleBackColor = True
        '
        'chkDeductorFirm
        '
        Me.chkDeductorFirm.AutoSize = True
        Me.chkDeductorFirm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDeductorFirm.Location = New System.Drawing.Point(418, 62)
        Me.chkDeductorFirm.Name = "chkDeductorFirm"
        Me.chkDeductorFirm.Size = New System.Drawing.Size(520, 20)
        Me.chkDeductorFirm.TabIndex = 7
        Me.chkDeductorFirm.Text = "g) Firm/Association of Persons(Trusts)/Body of Individuals/Artificial Juridicial " & _
            "Person"
        Me.chkDeductorFirm.UseVisualStyleBackColor = True
        '
        'chkDeductorIndividualBuss
        '
        Me.chkDeductorIndividualBuss.AutoSize = True
        Me.chkDeductorIndividualBuss.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDeductorIndividualBuss.Location = New System.Drawing.Point(418, 42)
        Me.chkDeductorIndividualBuss.Name = "chkDeductorIndividualBuss"
        Me.chkDeductorIndividualBuss.Size = New System.Drawing.Size(579, 20)
        Me.chkDeductorIndividualBuss.TabIndex = 6
        Me.chkDeductorIndividualBuss.Text = "f) Branch of Individual Business (Sole proprietorship concern) / Hindu Undivided " & _
            "Family (Karta)"
        Me.chkDeductorIndividualBuss.UseVisualStyleBackColor = True
        '
        'chkDeductorIndividual
        '
        Me.chkDeductorIndividual.AutoSize = True
        Me.chkDeductorIndividual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDeductorIndividual.Location = New System.Drawing.Point(418, 24)
        Me.chkDeductorIndividual.Name = "chkDeductorIndividual"
        Me.chkDeductorIndividual.Size = New System.Drawing.Size(291, 20)
        Me.chkDeductorIndividual.TabIndex = 5
        Me.chkDeductorIndividual.Text = "e) Individual / Hindu Undivided Family (Karta)"
        Me.chkDeductorIndividual.UseVisualStyleBackColor = True
        '
        'chkDeductorCoBranch
        '
        Me.chkDeductorCoBranch.AutoSize = True
        Me.chkDeductorCoBranch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDeductorCoBranch.Location = New System.Drawing.Point(41, 81)
        Me.chkDeductorCoBranch.Name = "chkDeductorCoBranch"
        Me.chkDeductorCoBranch.Size = New System.Drawing.Size(167, 20)
        Me.chkDeductorCoBranch.TabIndex = 4
        Me.chkDeductorCoBranch.Text = "d) Branch of a Company"
        Me.chkDeductorCoBranch.UseVisualStyleBackColor = True
        '
        'chkDeductorCompany
        '
        Me.chkDeductorCompany.AutoSize = True
        Me.chkDeductorCompany.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDeductorCompany.Location = New System.Drawing.Point(41, 62)
        Me.chkDeductorCompany.Name = "chkDeductorCompany"
        Me.chkDeductorCompany.Size = New System.Drawing.Size(96, 20)
        Me.chkDeductorCompany.TabIndex = 3
        Me.chkDeductorCompany.Text = "c) Comapny"
        Me.chkDeductorCompany.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(212, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(190, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Tick the appropriate category :"
        '
        'chkDeductorCG
        '
        Me.chkDeductorCG.AutoSize = True
        Me.chkDeductorCG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDeductorCG.Location = New System.Drawing.Point(41, 24)
        Me.chkDeductorCG.Name = "chkDeductorCG"
        Me.chkDeductorCG.Size = New System.Drawing.Size(371, 20)
        Me.chkDeductorCG.TabIndex = 1
        Me.chkDeductorCG.Text = "a) Central Government / State Government / Local Authority"
        Me.chkDeductorCG.UseVisualStyleBackColor = True
        '
        'chkDeductorStatutory
        '
        Me.chkDeductorStatutory.AutoSize = True
        Me.chkDeductorStatutory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDeductorStatutory.Location = New System.Drawing.Point(41, 42)
        Me.chkDeductorStatutory.Name = "chkDeductorStatutory"
        Me.chkDeductorStatutory.Size = New System.Drawing.Size(222, 20)
        Me.chkDeductorStatutory.TabIndex = 2
        Me.chkDeductorStatutory.Text = "b) Statutory / Autonomous Bodies"
        Me.chkDeductorStatutory.UseVisualStyleBackColor = True
        '
        'chk1
        '
        Me.chk1.AutoSize = True
        Me.chk1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk1.Location = New System.Drawing.Point(20, 3)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(195, 20)
        Me.chk1.TabIndex = 0
        Me.chk1.Text = "1. Category of Deductor :"
        Me.chk1.UseVisualStyleBackColor = True
        '
        'frmTANDataCorrectionForm
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1016, 493)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTANDataCorrectionForm"
        Me.Text = "TAN Data Correction Form"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


End Class
