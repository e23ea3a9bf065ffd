Partial Class frmForm49B
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm49B))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDeleteForm = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.cboPendingTAN = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnFillFromAssesseeIndex = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtNameOfApplicant = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtVerificationCapacity = New System.Windows.Forms.TextBox()
        Me.chkCoBranchDivision4 = New System.Windows.Forms.CheckBox()
        Me.chkCoBranchDivision3 = New System.Windows.Forms.CheckBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtTAN = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtVerificationDay = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtVerificationName = New System.Windows.Forms.TextBox()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtPINCode = New System.Windows.Forms.TextBox()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.chkNationality2 = New System.Windows.Forms.CheckBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtSTDNo = New System.Windows.Forms.TextBox()
        Me.txtTCN = New System.Windows.Forms.TextBox()
        Me.chkNationality1 = New System.Windows.Forms.CheckBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtTelNo = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtTown = New System.Windows.Forms.TextBox()
        Me.txtFlat = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.txtPremises = New System.Windows.Forms.TextBox()
        Me.chkCoBranchDivision2 = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.chkCoBranchDivision1 = New System.Windows.Forms.CheckBox()
        Me.txtRoad = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtCoPersonResponsible = New System.Windows.Forms.TextBox()
        Me.txtCoName = New System.Windows.Forms.TextBox()
        Me.chkCompany4 = New System.Windows.Forms.CheckBox()
        Me.chkCompany3 = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.chkCompany2 = New System.Windows.Forms.CheckBox()
        Me.chkCompany1 = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtLAPersonResponsible = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtLAOrganization = New System.Windows.Forms.TextBox()
        Me.txtLAOffice = New System.Windows.Forms.TextBox()
        Me.chkStatutoryAutonomous2 = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.chkStatutoryAutonomous1 = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtGovtPersonResponsible = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtGovtMinistry = New System.Windows.Forms.TextBox()
        Me.chkCentralStateGovt3 = New System.Windows.Forms.CheckBox()
        Me.chkCentralStateGovt2 = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtAONumber = New System.Windows.Forms.TextBox()
        Me.txtFirmBranchLocation = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFirmBranchName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtRangeCode = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtAOType = New System.Windows.Forms.TextBox()
        Me.txtGovtDept = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtGovtOrganization = New System.Windows.Forms.TextBox()
        Me.txtFirmName = New System.Windows.Forms.TextBox()
        Me.txtGovtOffice = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtBussLocation = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.chkCentralStateGovt1 = New System.Windows.Forms.CheckBox()
        Me.txtBussMiddleName = New System.Windows.Forms.TextBox()
        Me.chkIndividualBranchPrefix3 = New System.Windows.Forms.CheckBox()
        Me.txtBussFirstName = New System.Windows.Forms.TextBox()
        Me.chkCentralStateGovt = New System.Windows.Forms.CheckBox()
        Me.txtBussLastName = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtAreaCode = New System.Windows.Forms.TextBox()
        Me.txtAOCode = New System.Windows.Forms.TextBox()
        Me.chkIndividualBranchPrefix2 = New System.Windows.Forms.CheckBox()
        Me.txtITOffice = New System.Windows.Forms.TextBox()
        Me.chkIndividualBranchPrefix1 = New System.Windows.Forms.CheckBox()
        Me.txtAssessingOfficer = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtCoBranchName = New System.Windows.Forms.TextBox()
        Me.txtCoBranchDivision = New System.Windows.Forms.TextBox()
        Me.chkIndividualHUFBranch2 = New System.Windows.Forms.CheckBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.chkIndividualHUFBranch1 = New System.Windows.Forms.CheckBox()
        Me.txtCoBranchLocation = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtMiddleName = New System.Windows.Forms.TextBox()
        Me.txtCoBranchPersonResponsible = New System.Windows.Forms.TextBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.chkIndividualHUF2 = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.chkIndividualHUF1 = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.chkIndividualPrefix3 = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.chkIndividualPrefix2 = New System.Windows.Forms.CheckBox()
        Me.chkIndividualPrefix1 = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnDeleteForm)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnNew)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.lblID)
        Me.Panel1.Controls.Add(Me.cboPendingTAN)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(939, 97)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtTop)
        Me.GroupBox2.Controls.Add(Me.txtLeft)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label88)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(647, 50)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(170, 41)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Margin"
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
        Me.txtLeft.Location = New System.Drawing.Point(40, 17)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(38, 21)
        Me.txtLeft.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(84, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Top"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(7, 19)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(27, 15)
        Me.Label88.TabIndex = 0
        Me.Label88.Text = "Left"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(391, 67)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(64, 25)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnDeleteForm
        '
        Me.btnDeleteForm.BackColor = System.Drawing.Color.Transparent
        Me.btnDeleteForm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteForm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteForm.Image = CType(resources.GetObject("btnDeleteForm.Image"), System.Drawing.Image)
        Me.btnDeleteForm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteForm.Location = New System.Drawing.Point(292, 67)
        Me.btnDeleteForm.Name = "btnDeleteForm"
        Me.btnDeleteForm.Size = New System.Drawing.Size(95, 25)
        Me.btnDeleteForm.TabIndex = 5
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
        Me.btnPrint.Location = New System.Drawing.Point(219, 67)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(69, 25)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "&Print    "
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
        Me.btnPreview.Location = New System.Drawing.Point(144, 67)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(71, 25)
        Me.btnPreview.TabIndex = 3
        Me.btnPreview.Text = "Preview"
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
        Me.btnSave.Location = New System.Drawing.Point(77, 67)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 25)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.Transparent
        Me.btnNew.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Image = CType(resources.GetObject("btnNew.Image"), System.Drawing.Image)
        Me.btnNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNew.Location = New System.Drawing.Point(10, 67)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(63, 25)
        Me.btnNew.TabIndex = 1
        Me.btnNew.Text = "&New "
        Me.btnNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNew.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(360, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 18)
        Me.Label2.TabIndex = 110
        Me.Label2.Text = "Form No. 49B"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(232, 5)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 109
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(212, 5)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(18, 13)
        Me.lblID.TabIndex = 19
        Me.lblID.Text = "ID"
        Me.lblID.Visible = False
        '
        'cboPendingTAN
        '
        Me.cboPendingTAN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPendingTAN.FormattingEnabled = True
        Me.cboPendingTAN.Location = New System.Drawing.Point(10, 26)
        Me.cboPendingTAN.Name = "cboPendingTAN"
        Me.cboPendingTAN.Size = New System.Drawing.Size(242, 23)
        Me.cboPendingTAN.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(219, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Select TAN Application (Assessee)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(327, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(204, 16)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "[See section 203A and rule 114A]"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(234, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(413, 28)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "Form of application for allotment of Tax Deduction and Collection Account Number u" &
    "nder section 203A of the Income-tax Act, 1961."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 97)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(939, 652)
        Me.Panel2.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnFillFromAssesseeIndex)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.txtVerificationCapacity)
        Me.GroupBox1.Controls.Add(Me.chkCoBranchDivision4)
        Me.GroupBox1.Controls.Add(Me.chkCoBranchDivision3)
        Me.GroupBox1.Controls.Add(Me.Label77)
        Me.GroupBox1.Controls.Add(Me.txtTAN)
        Me.GroupBox1.Controls.Add(Me.Label59)
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.txtVerificationDay)
        Me.GroupBox1.Controls.Add(Me.Label55)
        Me.GroupBox1.Controls.Add(Me.txtVerificationName)
        Me.GroupBox1.Controls.Add(Me.txtPAN)
        Me.GroupBox1.Controls.Add(Me.Label74)
        Me.GroupBox1.Controls.Add(Me.Label61)
        Me.GroupBox1.Controls.Add(Me.Label69)
        Me.GroupBox1.Controls.Add(Me.Label73)
        Me.GroupBox1.Controls.Add(Me.txtPINCode)
        Me.GroupBox1.Controls.Add(Me.mskDate)
        Me.GroupBox1.Controls.Add(Me.chkNationality2)
        Me.GroupBox1.Controls.Add(Me.Label72)
        Me.GroupBox1.Controls.Add(Me.txtSTDNo)
        Me.GroupBox1.Controls.Add(Me.txtTCN)
        Me.GroupBox1.Controls.Add(Me.chkNationality1)
        Me.GroupBox1.Controls.Add(Me.Label71)
        Me.GroupBox1.Controls.Add(Me.txtArea)
        Me.GroupBox1.Controls.Add(Me.Label68)
        Me.GroupBox1.Controls.Add(Me.Label63)
        Me.GroupBox1.Controls.Add(Me.txtEmail)
        Me.GroupBox1.Controls.Add(Me.Label65)
        Me.GroupBox1.Controls.Add(Me.Label67)
        Me.GroupBox1.Controls.Add(Me.txtTelNo)
        Me.GroupBox1.Controls.Add(Me.Label66)
        Me.GroupBox1.Controls.Add(Me.Label58)
        Me.GroupBox1.Controls.Add(Me.txtTown)
        Me.GroupBox1.Controls.Add(Me.txtFlat)
        Me.GroupBox1.Controls.Add(Me.Label62)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.txtState)
        Me.GroupBox1.Controls.Add(Me.txtPremises)
        Me.GroupBox1.Controls.Add(Me.chkCoBranchDivision2)
        Me.GroupBox1.Controls.Add(Me.Label60)
        Me.GroupBox1.Controls.Add(Me.chkCoBranchDivision1)
        Me.GroupBox1.Controls.Add(Me.txtRoad)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.txtCoPersonResponsible)
        Me.GroupBox1.Controls.Add(Me.txtCoName)
        Me.GroupBox1.Controls.Add(Me.chkCompany4)
        Me.GroupBox1.Controls.Add(Me.chkCompany3)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.chkCompany2)
        Me.GroupBox1.Controls.Add(Me.chkCompany1)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtLAPersonResponsible)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.txtLAOrganization)
        Me.GroupBox1.Controls.Add(Me.txtLAOffice)
        Me.GroupBox1.Controls.Add(Me.chkStatutoryAutonomous2)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.chkStatutoryAutonomous1)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.txtGovtPersonResponsible)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtGovtMinistry)
        Me.GroupBox1.Controls.Add(Me.chkCentralStateGovt3)
        Me.GroupBox1.Controls.Add(Me.chkCentralStateGovt2)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtAONumber)
        Me.GroupBox1.Controls.Add(Me.txtFirmBranchLocation)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtFirmBranchName)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.GroupBox1.Controls.Add(Me.txtRangeCode)
        Me.GroupBox1.Controls.Add(Me.Label57)
        Me.GroupBox1.Controls.Add(Me.txtAOType)
        Me.GroupBox1.Controls.Add(Me.txtGovtDept)
        Me.GroupBox1.Controls.Add(Me.Label53)
        Me.GroupBox1.Controls.Add(Me.txtGovtOrganization)
        Me.GroupBox1.Controls.Add(Me.txtFirmName)
        Me.GroupBox1.Controls.Add(Me.txtGovtOffice)
        Me.GroupBox1.Controls.Add(Me.Label52)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtBussLocation)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label51)
        Me.GroupBox1.Controls.Add(Me.chkCentralStateGovt1)
        Me.GroupBox1.Controls.Add(Me.txtBussMiddleName)
        Me.GroupBox1.Controls.Add(Me.chkIndividualBranchPrefix3)
        Me.GroupBox1.Controls.Add(Me.txtBussFirstName)
        Me.GroupBox1.Controls.Add(Me.chkCentralStateGovt)
        Me.GroupBox1.Controls.Add(Me.txtBussLastName)
        Me.GroupBox1.Controls.Add(Me.Label45)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label46)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtAreaCode)
        Me.GroupBox1.Controls.Add(Me.txtAOCode)
        Me.GroupBox1.Controls.Add(Me.chkIndividualBranchPrefix2)
        Me.GroupBox1.Controls.Add(Me.txtITOffice)
        Me.GroupBox1.Controls.Add(Me.chkIndividualBranchPrefix1)
        Me.GroupBox1.Controls.Add(Me.txtAssessingOfficer)
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.txtCoBranchName)
        Me.GroupBox1.Controls.Add(Me.txtCoBranchDivision)
        Me.GroupBox1.Controls.Add(Me.chkIndividualHUFBranch2)
        Me.GroupBox1.Controls.Add(Me.Label49)
        Me.GroupBox1.Controls.Add(Me.chkIndividualHUFBranch1)
        Me.GroupBox1.Controls.Add(Me.txtCoBranchLocation)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.Label50)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.txtMiddleName)
        Me.GroupBox1.Controls.Add(Me.txtCoBranchPersonResponsible)
        Me.GroupBox1.Controls.Add(Me.txtFirstName)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.txtLastName)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.chkIndividualHUF2)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.chkIndividualHUF1)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.chkIndividualPrefix3)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.chkIndividualPrefix2)
        Me.GroupBox1.Controls.Add(Me.chkIndividualPrefix1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(921, 1720)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'btnFillFromAssesseeIndex
        '
        Me.btnFillFromAssesseeIndex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromAssesseeIndex.Location = New System.Drawing.Point(396, 10)
        Me.btnFillFromAssesseeIndex.Name = "btnFillFromAssesseeIndex"
        Me.btnFillFromAssesseeIndex.Size = New System.Drawing.Size(193, 24)
        Me.btnFillFromAssesseeIndex.TabIndex = 627
        Me.btnFillFromAssesseeIndex.Text = "Fill from Assessee Index"
        Me.btnFillFromAssesseeIndex.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtNameOfApplicant)
        Me.GroupBox3.Location = New System.Drawing.Point(254, 29)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(538, 58)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Name of Applicant"
        '
        'txtNameOfApplicant
        '
        Me.txtNameOfApplicant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameOfApplicant.Location = New System.Drawing.Point(20, 21)
        Me.txtNameOfApplicant.Name = "txtNameOfApplicant"
        Me.txtNameOfApplicant.Size = New System.Drawing.Size(505, 21)
        Me.txtNameOfApplicant.TabIndex = 0
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Pink
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(319, 854)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(160, 16)
        Me.Label40.TabIndex = 133
        Me.Label40.Text = "Tick the appropriate entry"
        '
        'txtVerificationCapacity
        '
        Me.txtVerificationCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationCapacity.Location = New System.Drawing.Point(604, 1660)
        Me.txtVerificationCapacity.Name = "txtVerificationCapacity"
        Me.txtVerificationCapacity.Size = New System.Drawing.Size(246, 21)
        Me.txtVerificationCapacity.TabIndex = 71
        '
        'chkCoBranchDivision4
        '
        Me.chkCoBranchDivision4.AutoSize = True
        Me.chkCoBranchDivision4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCoBranchDivision4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCoBranchDivision4.Location = New System.Drawing.Point(301, 711)
        Me.chkCoBranchDivision4.Name = "chkCoBranchDivision4"
        Me.chkCoBranchDivision4.Size = New System.Drawing.Size(202, 20)
        Me.chkCoBranchDivision4.TabIndex = 29
        Me.chkCoBranchDivision4.Text = "Title (M/s)  (Tick, if applicable)"
        Me.chkCoBranchDivision4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCoBranchDivision4.UseVisualStyleBackColor = True
        '
        'chkCoBranchDivision3
        '
        Me.chkCoBranchDivision3.AutoSize = True
        Me.chkCoBranchDivision3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCoBranchDivision3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCoBranchDivision3.Location = New System.Drawing.Point(27, 715)
        Me.chkCoBranchDivision3.Name = "chkCoBranchDivision3"
        Me.chkCoBranchDivision3.Size = New System.Drawing.Size(117, 20)
        Me.chkCoBranchDivision3.TabIndex = 29
        Me.chkCoBranchDivision3.Text = "Other Company"
        Me.chkCoBranchDivision3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCoBranchDivision3.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(20, 1686)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(679, 16)
        Me.Label77.TabIndex = 626
        Me.Label77.Text = "do hereby declare that what is stated above is true to the best of *my / our know" &
    "ledge and belief.Verified today, the"
        '
        'txtTAN
        '
        Me.txtTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTAN.Location = New System.Drawing.Point(480, 1558)
        Me.txtTAN.Name = "txtTAN"
        Me.txtTAN.Size = New System.Drawing.Size(337, 21)
        Me.txtTAN.TabIndex = 67
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(23, 1384)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(219, 16)
        Me.Label59.TabIndex = 177
        Me.Label59.Text = "Area/ Locality/Taluka /Sub-Division"
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label70.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(21, 1556)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(839, 25)
        Me.Label70.TabIndex = 196
        Me.Label70.Text = "5.  Existing Tax Deduction Account Number(TAN), if any"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVerificationDay
        '
        Me.txtVerificationDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationDay.Location = New System.Drawing.Point(722, 1685)
        Me.txtVerificationDay.Name = "txtVerificationDay"
        Me.txtVerificationDay.Size = New System.Drawing.Size(128, 21)
        Me.txtVerificationDay.TabIndex = 72
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(24, 1314)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(132, 16)
        Me.Label55.TabIndex = 170
        Me.Label55.Text = "Flat/ Door/ Block No."
        '
        'txtVerificationName
        '
        Me.txtVerificationName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationName.Location = New System.Drawing.Point(59, 1661)
        Me.txtVerificationName.Name = "txtVerificationName"
        Me.txtVerificationName.Size = New System.Drawing.Size(367, 21)
        Me.txtVerificationName.TabIndex = 70
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.Location = New System.Drawing.Point(480, 1532)
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(337, 21)
        Me.txtPAN.TabIndex = 66
        '
        'Label74
        '
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(11, 1664)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(580, 15)
        Me.Label74.TabIndex = 203
        Me.Label74.Text = "*I/ We                                                                                                                                 in *my / our capacity as  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(24, 1452)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(63, 16)
        Me.Label61.TabIndex = 183
        Me.Label61.Text = "Pin Code"
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label69.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(21, 1529)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(839, 26)
        Me.Label69.TabIndex = 194
        Me.Label69.Text = "4.  Permanent Account Number (specify wherever applicable)"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.SystemColors.Control
        Me.Label73.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(379, 1640)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(86, 17)
        Me.Label73.TabIndex = 202
        Me.Label73.Text = " Verification"
        '
        'txtPINCode
        '
        Me.txtPINCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPINCode.Location = New System.Drawing.Point(301, 1452)
        Me.txtPINCode.Name = "txtPINCode"
        Me.txtPINCode.Size = New System.Drawing.Size(80, 21)
        Me.txtPINCode.TabIndex = 60
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Location = New System.Drawing.Point(479, 1610)
        Me.mskDate.Mask = "##/##/####"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(338, 21)
        Me.mskDate.TabIndex = 69
        '
        'chkNationality2
        '
        Me.chkNationality2.AutoSize = True
        Me.chkNationality2.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkNationality2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNationality2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNationality2.Location = New System.Drawing.Point(409, 1506)
        Me.chkNationality2.Name = "chkNationality2"
        Me.chkNationality2.Size = New System.Drawing.Size(70, 20)
        Me.chkNationality2.TabIndex = 65
        Me.chkNationality2.Text = "Foreign"
        Me.chkNationality2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNationality2.UseVisualStyleBackColor = False
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label72.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(21, 1608)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(839, 25)
        Me.Label72.TabIndex = 200
        Me.Label72.Text = "7.  Date  (DD-MM-YYYY)"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSTDNo
        '
        Me.txtSTDNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSTDNo.Location = New System.Drawing.Point(522, 1452)
        Me.txtSTDNo.Name = "txtSTDNo"
        Me.txtSTDNo.Size = New System.Drawing.Size(63, 21)
        Me.txtSTDNo.TabIndex = 61
        '
        'txtTCN
        '
        Me.txtTCN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTCN.Location = New System.Drawing.Point(480, 1584)
        Me.txtTCN.Name = "txtTCN"
        Me.txtTCN.Size = New System.Drawing.Size(337, 21)
        Me.txtTCN.TabIndex = 68
        '
        'chkNationality1
        '
        Me.chkNationality1.AutoSize = True
        Me.chkNationality1.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkNationality1.Checked = True
        Me.chkNationality1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNationality1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNationality1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNationality1.Location = New System.Drawing.Point(301, 1506)
        Me.chkNationality1.Name = "chkNationality1"
        Me.chkNationality1.Size = New System.Drawing.Size(60, 20)
        Me.chkNationality1.TabIndex = 64
        Me.chkNationality1.Text = "Indian"
        Me.chkNationality1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNationality1.UseVisualStyleBackColor = False
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label71.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(21, 1582)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(839, 25)
        Me.Label71.TabIndex = 198
        Me.Label71.Text = "6.  Existing Tax Collection Account Number (TAN), if any"
        '
        'txtArea
        '
        Me.txtArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArea.Location = New System.Drawing.Point(301, 1382)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(516, 21)
        Me.txtArea.TabIndex = 57
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label68.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label68.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(21, 1504)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(839, 23)
        Me.Label68.TabIndex = 191
        Me.Label68.Text = "3.  Nationality  (Tick the approprite entry)"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(22, 1407)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(123, 16)
        Me.Label63.TabIndex = 179
        Me.Label63.Text = "Town / City / District"
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Location = New System.Drawing.Point(301, 1478)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(516, 21)
        Me.txtEmail.TabIndex = 63
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(606, 1454)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(98, 16)
        Me.Label65.TabIndex = 187
        Me.Label65.Text = "Telephone No."
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(24, 1475)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(61, 16)
        Me.Label67.TabIndex = 190
        Me.Label67.Text = "e-Mail ID"
        '
        'txtTelNo
        '
        Me.txtTelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTelNo.Location = New System.Drawing.Point(715, 1453)
        Me.txtTelNo.Name = "txtTelNo"
        Me.txtTelNo.Size = New System.Drawing.Size(102, 21)
        Me.txtTelNo.TabIndex = 62
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(417, 1454)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(72, 16)
        Me.Label66.TabIndex = 186
        Me.Label66.Text = "STD Code"
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label58.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(21, 1293)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(839, 19)
        Me.Label58.TabIndex = 173
        Me.Label58.Text = "2.  Address"
        '
        'txtTown
        '
        Me.txtTown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTown.Location = New System.Drawing.Point(301, 1405)
        Me.txtTown.Name = "txtTown"
        Me.txtTown.Size = New System.Drawing.Size(516, 21)
        Me.txtTown.TabIndex = 58
        '
        'txtFlat
        '
        Me.txtFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFlat.Location = New System.Drawing.Point(301, 1313)
        Me.txtFlat.Name = "txtFlat"
        Me.txtFlat.Size = New System.Drawing.Size(516, 21)
        Me.txtFlat.TabIndex = 54
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(24, 1430)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(134, 16)
        Me.Label62.TabIndex = 181
        Me.Label62.Text = "State/ Union Territory"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(24, 1337)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(223, 16)
        Me.Label54.TabIndex = 172
        Me.Label54.Text = "Name of Premises/ Building/ Village"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Pink
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(298, 667)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(160, 16)
        Me.Label34.TabIndex = 26
        Me.Label34.Text = "Tick the appropriate entry"
        '
        'txtState
        '
        Me.txtState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtState.Location = New System.Drawing.Point(301, 1428)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(516, 21)
        Me.txtState.TabIndex = 59
        '
        'txtPremises
        '
        Me.txtPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPremises.Location = New System.Drawing.Point(301, 1336)
        Me.txtPremises.Name = "txtPremises"
        Me.txtPremises.Size = New System.Drawing.Size(516, 21)
        Me.txtPremises.TabIndex = 55
        '
        'chkCoBranchDivision2
        '
        Me.chkCoBranchDivision2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCoBranchDivision2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCoBranchDivision2.Location = New System.Drawing.Point(494, 687)
        Me.chkCoBranchDivision2.Name = "chkCoBranchDivision2"
        Me.chkCoBranchDivision2.Size = New System.Drawing.Size(396, 22)
        Me.chkCoBranchDivision2.TabIndex = 28
        Me.chkCoBranchDivision2.Text = "State Government Company / Company established by a State Act"
        Me.chkCoBranchDivision2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCoBranchDivision2.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(24, 1360)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(192, 16)
        Me.Label60.TabIndex = 175
        Me.Label60.Text = "Road/ Street/ Lane/ Post Office"
        '
        'chkCoBranchDivision1
        '
        Me.chkCoBranchDivision1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCoBranchDivision1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCoBranchDivision1.Location = New System.Drawing.Point(27, 687)
        Me.chkCoBranchDivision1.Name = "chkCoBranchDivision1"
        Me.chkCoBranchDivision1.Size = New System.Drawing.Size(440, 22)
        Me.chkCoBranchDivision1.TabIndex = 27
        Me.chkCoBranchDivision1.Text = "Central Government Company / Company established by a Central Act"
        Me.chkCoBranchDivision1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCoBranchDivision1.UseVisualStyleBackColor = True
        '
        'txtRoad
        '
        Me.txtRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoad.Location = New System.Drawing.Point(301, 1359)
        Me.txtRoad.Name = "txtRoad"
        Me.txtRoad.Size = New System.Drawing.Size(516, 21)
        Me.txtRoad.TabIndex = 56
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Pink
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(21, 665)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(839, 19)
        Me.Label33.TabIndex = 127
        Me.Label33.Text = "d. Branch / Division of a Company :"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(25, 609)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(246, 48)
        Me.Label31.TabIndex = 126
        Me.Label31.Text = "Designation of principal officer or any " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "officer responsible for *m" &
    "aking payment " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "/ collecting tax"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(24, 585)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120, 16)
        Me.Label32.TabIndex = 125
        Me.Label32.Text = "Name of Company"
        '
        'txtCoPersonResponsible
        '
        Me.txtCoPersonResponsible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoPersonResponsible.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoPersonResponsible.Location = New System.Drawing.Point(301, 622)
        Me.txtCoPersonResponsible.Name = "txtCoPersonResponsible"
        Me.txtCoPersonResponsible.Size = New System.Drawing.Size(516, 21)
        Me.txtCoPersonResponsible.TabIndex = 26
        '
        'txtCoName
        '
        Me.txtCoName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoName.Location = New System.Drawing.Point(301, 583)
        Me.txtCoName.Name = "txtCoName"
        Me.txtCoName.Size = New System.Drawing.Size(516, 21)
        Me.txtCoName.TabIndex = 25
        '
        'chkCompany4
        '
        Me.chkCompany4.AutoSize = True
        Me.chkCompany4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCompany4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCompany4.Location = New System.Drawing.Point(301, 558)
        Me.chkCompany4.Name = "chkCompany4"
        Me.chkCompany4.Size = New System.Drawing.Size(202, 20)
        Me.chkCompany4.TabIndex = 24
        Me.chkCompany4.Text = "Title (M/s)  (Tick, if applicable)"
        Me.chkCompany4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCompany4.UseVisualStyleBackColor = True
        '
        'chkCompany3
        '
        Me.chkCompany3.AutoSize = True
        Me.chkCompany3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCompany3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCompany3.Location = New System.Drawing.Point(27, 562)
        Me.chkCompany3.Name = "chkCompany3"
        Me.chkCompany3.Size = New System.Drawing.Size(117, 20)
        Me.chkCompany3.TabIndex = 23
        Me.chkCompany3.Text = "Other Company"
        Me.chkCompany3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCompany3.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Pink
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(295, 515)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(160, 16)
        Me.Label30.TabIndex = 120
        Me.Label30.Text = "Tick the appropriate entry"
        '
        'chkCompany2
        '
        Me.chkCompany2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCompany2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCompany2.Location = New System.Drawing.Point(494, 535)
        Me.chkCompany2.Name = "chkCompany2"
        Me.chkCompany2.Size = New System.Drawing.Size(425, 21)
        Me.chkCompany2.TabIndex = 23
        Me.chkCompany2.Text = "State Government Company / Company established by a State Act"
        Me.chkCompany2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCompany2.UseVisualStyleBackColor = True
        '
        'chkCompany1
        '
        Me.chkCompany1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCompany1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCompany1.Location = New System.Drawing.Point(27, 535)
        Me.chkCompany1.Name = "chkCompany1"
        Me.chkCompany1.Size = New System.Drawing.Size(452, 21)
        Me.chkCompany1.TabIndex = 22
        Me.chkCompany1.Text = "Central Government Company / Company established by a Central Act"
        Me.chkCompany1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkCompany1.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Pink
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(21, 514)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(839, 18)
        Me.Label29.TabIndex = 117
        Me.Label29.Text = "c. Company :"
        '
        'txtLAPersonResponsible
        '
        Me.txtLAPersonResponsible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLAPersonResponsible.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLAPersonResponsible.Location = New System.Drawing.Point(301, 488)
        Me.txtLAPersonResponsible.Name = "txtLAPersonResponsible"
        Me.txtLAPersonResponsible.Size = New System.Drawing.Size(337, 21)
        Me.txtLAPersonResponsible.TabIndex = 21
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(24, 482)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(217, 32)
        Me.Label28.TabIndex = 115
        Me.Label28.Text = "Designation of  person responsible" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for *making payment / co" &
    "llecting tax"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(24, 464)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(137, 16)
        Me.Label26.TabIndex = 114
        Me.Label26.Text = "Name of Organization"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(24, 441)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(99, 16)
        Me.Label27.TabIndex = 113
        Me.Label27.Text = "Name of  Office"
        '
        'txtLAOrganization
        '
        Me.txtLAOrganization.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLAOrganization.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLAOrganization.Location = New System.Drawing.Point(301, 462)
        Me.txtLAOrganization.Name = "txtLAOrganization"
        Me.txtLAOrganization.Size = New System.Drawing.Size(337, 21)
        Me.txtLAOrganization.TabIndex = 20
        '
        'txtLAOffice
        '
        Me.txtLAOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLAOffice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLAOffice.Location = New System.Drawing.Point(301, 439)
        Me.txtLAOffice.Name = "txtLAOffice"
        Me.txtLAOffice.Size = New System.Drawing.Size(337, 21)
        Me.txtLAOffice.TabIndex = 19
        '
        'chkStatutoryAutonomous2
        '
        Me.chkStatutoryAutonomous2.AutoSize = True
        Me.chkStatutoryAutonomous2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatutoryAutonomous2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStatutoryAutonomous2.Location = New System.Drawing.Point(192, 418)
        Me.chkStatutoryAutonomous2.Name = "chkStatutoryAutonomous2"
        Me.chkStatutoryAutonomous2.Size = New System.Drawing.Size(134, 20)
        Me.chkStatutoryAutonomous2.TabIndex = 18
        Me.chkStatutoryAutonomous2.Text = "Autonomous Body"
        Me.chkStatutoryAutonomous2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkStatutoryAutonomous2.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Pink
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(273, 398)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(160, 16)
        Me.Label25.TabIndex = 109
        Me.Label25.Text = "Tick the appropriate entry"
        '
        'chkStatutoryAutonomous1
        '
        Me.chkStatutoryAutonomous1.AutoSize = True
        Me.chkStatutoryAutonomous1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatutoryAutonomous1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStatutoryAutonomous1.Location = New System.Drawing.Point(27, 418)
        Me.chkStatutoryAutonomous1.Name = "chkStatutoryAutonomous1"
        Me.chkStatutoryAutonomous1.Size = New System.Drawing.Size(111, 20)
        Me.chkStatutoryAutonomous1.TabIndex = 17
        Me.chkStatutoryAutonomous1.Text = "Statutory Body"
        Me.chkStatutoryAutonomous1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkStatutoryAutonomous1.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Pink
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(21, 397)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(839, 18)
        Me.Label24.TabIndex = 107
        Me.Label24.Text = "b. Statutory / Autonomous Bodies"
        '
        'txtGovtPersonResponsible
        '
        Me.txtGovtPersonResponsible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGovtPersonResponsible.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGovtPersonResponsible.Location = New System.Drawing.Point(301, 362)
        Me.txtGovtPersonResponsible.Name = "txtGovtPersonResponsible"
        Me.txtGovtPersonResponsible.Size = New System.Drawing.Size(337, 21)
        Me.txtGovtPersonResponsible.TabIndex = 16
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(24, 356)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(217, 32)
        Me.Label23.TabIndex = 105
        Me.Label23.Text = "Designation of  person responsible" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for *making payment / co" &
    "llecting tax"
        '
        'txtGovtMinistry
        '
        Me.txtGovtMinistry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGovtMinistry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGovtMinistry.Location = New System.Drawing.Point(301, 339)
        Me.txtGovtMinistry.Name = "txtGovtMinistry"
        Me.txtGovtMinistry.Size = New System.Drawing.Size(337, 21)
        Me.txtGovtMinistry.TabIndex = 15
        '
        'chkCentralStateGovt3
        '
        Me.chkCentralStateGovt3.AutoSize = True
        Me.chkCentralStateGovt3.BackColor = System.Drawing.Color.Transparent
        Me.chkCentralStateGovt3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCentralStateGovt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCentralStateGovt3.Location = New System.Drawing.Point(604, 248)
        Me.chkCentralStateGovt3.Name = "chkCentralStateGovt3"
        Me.chkCentralStateGovt3.Size = New System.Drawing.Size(229, 20)
        Me.chkCentralStateGovt3.TabIndex = 11
        Me.chkCentralStateGovt3.Text = "Local Authority (State Government)"
        Me.chkCentralStateGovt3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCentralStateGovt3.UseVisualStyleBackColor = False
        '
        'chkCentralStateGovt2
        '
        Me.chkCentralStateGovt2.AutoSize = True
        Me.chkCentralStateGovt2.BackColor = System.Drawing.Color.Transparent
        Me.chkCentralStateGovt2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCentralStateGovt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCentralStateGovt2.Location = New System.Drawing.Point(345, 248)
        Me.chkCentralStateGovt2.Name = "chkCentralStateGovt2"
        Me.chkCentralStateGovt2.Size = New System.Drawing.Size(240, 20)
        Me.chkCentralStateGovt2.TabIndex = 10
        Me.chkCentralStateGovt2.Text = "Local Authority (Central Government)"
        Me.chkCentralStateGovt2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCentralStateGovt2.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(24, 340)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(107, 16)
        Me.Label18.TabIndex = 101
        Me.Label18.Text = "Name of Ministry"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(24, 318)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(132, 16)
        Me.Label19.TabIndex = 100
        Me.Label19.Text = "Name of Department"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(24, 295)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(137, 16)
        Me.Label20.TabIndex = 99
        Me.Label20.Text = "Name of Organization"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(24, 272)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(99, 16)
        Me.Label21.TabIndex = 98
        Me.Label21.Text = "Name of  Office"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Pink
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(273, 228)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(160, 16)
        Me.Label22.TabIndex = 97
        Me.Label22.Text = "Tick the appropriate entry"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Pink
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(21, 227)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(839, 18)
        Me.Label17.TabIndex = 96
        Me.Label17.Text = "a. Central / State Government :"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(20, 167)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(846, 40)
        Me.Label11.TabIndex = 95
        Me.Label11.Text = resources.GetString("Label11.Text")
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 134)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(840, 33)
        Me.Label10.TabIndex = 94
        Me.Label10.Text = resources.GetString("Label10.Text")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(20, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(459, 16)
        Me.Label9.TabIndex = 93
        Me.Label9.Text = "Sir,                                                                                                                                                " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(739, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 16)
        Me.Label8.TabIndex = 92
        Me.Label8.Text = "AO Number"
        '
        'txtAONumber
        '
        Me.txtAONumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAONumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAONumber.Location = New System.Drawing.Point(820, 93)
        Me.txtAONumber.Name = "txtAONumber"
        Me.txtAONumber.Size = New System.Drawing.Size(40, 21)
        Me.txtAONumber.TabIndex = 7
        '
        'txtFirmBranchLocation
        '
        Me.txtFirmBranchLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirmBranchLocation.Location = New System.Drawing.Point(301, 1268)
        Me.txtFirmBranchLocation.Name = "txtFirmBranchLocation"
        Me.txtFirmBranchLocation.Size = New System.Drawing.Size(516, 21)
        Me.txtFirmBranchLocation.TabIndex = 53
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(606, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 16)
        Me.Label5.TabIndex = 90
        Me.Label5.Text = "Range Code"
        '
        'txtFirmBranchName
        '
        Me.txtFirmBranchName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirmBranchName.Location = New System.Drawing.Point(301, 1229)
        Me.txtFirmBranchName.Name = "txtFirmBranchName"
        Me.txtFirmBranchName.Size = New System.Drawing.Size(516, 21)
        Me.txtFirmBranchName.TabIndex = 52
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(491, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 16)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "AO Type"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(24, 1270)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(164, 16)
        Me.Label56.TabIndex = 169
        Me.Label56.Text = "Name / Location of branch"
        '
        'txtRangeCode
        '
        Me.txtRangeCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRangeCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRangeCode.Location = New System.Drawing.Point(691, 93)
        Me.txtRangeCode.Name = "txtRangeCode"
        Me.txtRangeCode.Size = New System.Drawing.Size(40, 21)
        Me.txtRangeCode.TabIndex = 6
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(24, 1218)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(245, 48)
        Me.Label57.TabIndex = 168
        Me.Label57.Text = "Name of Firm / Association of persons/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Association of pers" &
    "ons (Trusts) /Body of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "individuals / Artificial Juridical Person" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtAOType
        '
        Me.txtAOType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAOType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAOType.Location = New System.Drawing.Point(553, 93)
        Me.txtAOType.Name = "txtAOType"
        Me.txtAOType.Size = New System.Drawing.Size(40, 21)
        Me.txtAOType.TabIndex = 5
        '
        'txtGovtDept
        '
        Me.txtGovtDept.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGovtDept.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGovtDept.Location = New System.Drawing.Point(301, 316)
        Me.txtGovtDept.Name = "txtGovtDept"
        Me.txtGovtDept.Size = New System.Drawing.Size(337, 21)
        Me.txtGovtDept.TabIndex = 14
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Pink
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label53.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(21, 1196)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(839, 19)
        Me.Label53.TabIndex = 164
        Me.Label53.Text =
    "h. Branch of Firm / Association of persons / Association of persons (Trusts) / Bo" &
    "dy of Individuals / Artificial Juridical Person"
        '
        'txtGovtOrganization
        '
        Me.txtGovtOrganization.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGovtOrganization.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGovtOrganization.Location = New System.Drawing.Point(301, 293)
        Me.txtGovtOrganization.Name = "txtGovtOrganization"
        Me.txtGovtOrganization.Size = New System.Drawing.Size(337, 21)
        Me.txtGovtOrganization.TabIndex = 13
        '
        'txtFirmName
        '
        Me.txtFirmName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirmName.Location = New System.Drawing.Point(301, 1170)
        Me.txtFirmName.Name = "txtFirmName"
        Me.txtFirmName.Size = New System.Drawing.Size(516, 21)
        Me.txtFirmName.TabIndex = 51
        '
        'txtGovtOffice
        '
        Me.txtGovtOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGovtOffice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGovtOffice.Location = New System.Drawing.Point(301, 270)
        Me.txtGovtOffice.Name = "txtGovtOffice"
        Me.txtGovtOffice.Size = New System.Drawing.Size(337, 21)
        Me.txtGovtOffice.TabIndex = 12
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Pink
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(21, 1147)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(839, 19)
        Me.Label52.TabIndex = 162
        Me.Label52.Text = "g. Firm/Association of Persons/ Association of Persons (Truts) / Body of Individu" &
    "als /Artificial Juridical Person"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(360, 93)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 16)
        Me.Label16.TabIndex = 86
        Me.Label16.Text = "Area Code"
        '
        'txtBussLocation
        '
        Me.txtBussLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBussLocation.Location = New System.Drawing.Point(301, 1122)
        Me.txtBussLocation.Name = "txtBussLocation"
        Me.txtBussLocation.Size = New System.Drawing.Size(516, 21)
        Me.txtBussLocation.TabIndex = 50
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(20, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(218, 16)
        Me.Label15.TabIndex = 85
        Me.Label15.Text = "Assessing Officer Code (TDS/TCS)"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(24, 1123)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(165, 16)
        Me.Label51.TabIndex = 161
        Me.Label51.Text = "Name / Location of Branch"
        '
        'chkCentralStateGovt1
        '
        Me.chkCentralStateGovt1.AutoSize = True
        Me.chkCentralStateGovt1.BackColor = System.Drawing.Color.Transparent
        Me.chkCentralStateGovt1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCentralStateGovt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCentralStateGovt1.Location = New System.Drawing.Point(192, 248)
        Me.chkCentralStateGovt1.Name = "chkCentralStateGovt1"
        Me.chkCentralStateGovt1.Size = New System.Drawing.Size(131, 20)
        Me.chkCentralStateGovt1.TabIndex = 9
        Me.chkCentralStateGovt1.Text = "State Government"
        Me.chkCentralStateGovt1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCentralStateGovt1.UseVisualStyleBackColor = False
        '
        'txtBussMiddleName
        '
        Me.txtBussMiddleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBussMiddleName.Location = New System.Drawing.Point(301, 1099)
        Me.txtBussMiddleName.Name = "txtBussMiddleName"
        Me.txtBussMiddleName.Size = New System.Drawing.Size(516, 21)
        Me.txtBussMiddleName.TabIndex = 49
        '
        'chkIndividualBranchPrefix3
        '
        Me.chkIndividualBranchPrefix3.AutoSize = True
        Me.chkIndividualBranchPrefix3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualBranchPrefix3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndividualBranchPrefix3.Location = New System.Drawing.Point(445, 1032)
        Me.chkIndividualBranchPrefix3.Name = "chkIndividualBranchPrefix3"
        Me.chkIndividualBranchPrefix3.Size = New System.Drawing.Size(65, 20)
        Me.chkIndividualBranchPrefix3.TabIndex = 46
        Me.chkIndividualBranchPrefix3.Text = "Kumari"
        Me.chkIndividualBranchPrefix3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIndividualBranchPrefix3.UseVisualStyleBackColor = True
        '
        'txtBussFirstName
        '
        Me.txtBussFirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBussFirstName.Location = New System.Drawing.Point(301, 1076)
        Me.txtBussFirstName.Name = "txtBussFirstName"
        Me.txtBussFirstName.Size = New System.Drawing.Size(516, 21)
        Me.txtBussFirstName.TabIndex = 48
        '
        'chkCentralStateGovt
        '
        Me.chkCentralStateGovt.AutoSize = True
        Me.chkCentralStateGovt.BackColor = System.Drawing.Color.Transparent
        Me.chkCentralStateGovt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCentralStateGovt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCentralStateGovt.Location = New System.Drawing.Point(28, 248)
        Me.chkCentralStateGovt.Name = "chkCentralStateGovt"
        Me.chkCentralStateGovt.Size = New System.Drawing.Size(142, 20)
        Me.chkCentralStateGovt.TabIndex = 8
        Me.chkCentralStateGovt.Text = "Central Government"
        Me.chkCentralStateGovt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCentralStateGovt.UseVisualStyleBackColor = False
        '
        'txtBussLastName
        '
        Me.txtBussLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBussLastName.Location = New System.Drawing.Point(301, 1053)
        Me.txtBussLastName.Name = "txtBussLastName"
        Me.txtBussLastName.Size = New System.Drawing.Size(516, 21)
        Me.txtBussLastName.TabIndex = 47
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(24, 1100)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(89, 16)
        Me.Label45.TabIndex = 158
        Me.Label45.Text = "Middle Name"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(20, 31)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(209, 16)
        Me.Label14.TabIndex = 84
        Me.Label14.Text = "The Assessing Officer (TDS/TCS)"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(24, 1077)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(73, 16)
        Me.Label46.TabIndex = 157
        Me.Label46.Text = "First Name"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(21, 207)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(839, 19)
        Me.Label13.TabIndex = 83
        Me.Label13.Text = "1. Name  (Fill only one of the columns 'a' to 'h' whichever is applicable.)"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(24, 1054)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(137, 16)
        Me.Label47.TabIndex = 156
        Me.Label47.Text = "Last Name / Surname"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(21, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 16)
        Me.Label12.TabIndex = 82
        Me.Label12.Text = "To,"
        '
        'txtAreaCode
        '
        Me.txtAreaCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAreaCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAreaCode.Location = New System.Drawing.Point(437, 93)
        Me.txtAreaCode.Name = "txtAreaCode"
        Me.txtAreaCode.Size = New System.Drawing.Size(40, 21)
        Me.txtAreaCode.TabIndex = 4
        '
        'txtAOCode
        '
        Me.txtAOCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAOCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAOCode.Location = New System.Drawing.Point(240, 93)
        Me.txtAOCode.Name = "txtAOCode"
        Me.txtAOCode.Size = New System.Drawing.Size(114, 21)
        Me.txtAOCode.TabIndex = 3
        '
        'chkIndividualBranchPrefix2
        '
        Me.chkIndividualBranchPrefix2.AutoSize = True
        Me.chkIndividualBranchPrefix2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualBranchPrefix2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndividualBranchPrefix2.Location = New System.Drawing.Point(372, 1032)
        Me.chkIndividualBranchPrefix2.Name = "chkIndividualBranchPrefix2"
        Me.chkIndividualBranchPrefix2.Size = New System.Drawing.Size(50, 20)
        Me.chkIndividualBranchPrefix2.TabIndex = 45
        Me.chkIndividualBranchPrefix2.Text = "Smt."
        Me.chkIndividualBranchPrefix2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIndividualBranchPrefix2.UseVisualStyleBackColor = True
        '
        'txtITOffice
        '
        Me.txtITOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtITOffice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtITOffice.Location = New System.Drawing.Point(24, 70)
        Me.txtITOffice.Name = "txtITOffice"
        Me.txtITOffice.Size = New System.Drawing.Size(185, 21)
        Me.txtITOffice.TabIndex = 2
        '
        'chkIndividualBranchPrefix1
        '
        Me.chkIndividualBranchPrefix1.AutoSize = True
        Me.chkIndividualBranchPrefix1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualBranchPrefix1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndividualBranchPrefix1.Location = New System.Drawing.Point(301, 1032)
        Me.chkIndividualBranchPrefix1.Name = "chkIndividualBranchPrefix1"
        Me.chkIndividualBranchPrefix1.Size = New System.Drawing.Size(47, 20)
        Me.chkIndividualBranchPrefix1.TabIndex = 44
        Me.chkIndividualBranchPrefix1.Text = "Shri"
        Me.chkIndividualBranchPrefix1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIndividualBranchPrefix1.UseVisualStyleBackColor = True
        '
        'txtAssessingOfficer
        '
        Me.txtAssessingOfficer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAssessingOfficer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssessingOfficer.Location = New System.Drawing.Point(24, 49)
        Me.txtAssessingOfficer.Name = "txtAssessingOfficer"
        Me.txtAssessingOfficer.Size = New System.Drawing.Size(185, 21)
        Me.txtAssessingOfficer.TabIndex = 1
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(24, 1032)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(257, 16)
        Me.Label48.TabIndex = 155
        Me.Label48.Text = "Title  (Tick appropriate entry for individual)"
        '
        'txtCoBranchName
        '
        Me.txtCoBranchName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoBranchName.Location = New System.Drawing.Point(301, 736)
        Me.txtCoBranchName.Name = "txtCoBranchName"
        Me.txtCoBranchName.Size = New System.Drawing.Size(516, 21)
        Me.txtCoBranchName.TabIndex = 30
        '
        'txtCoBranchDivision
        '
        Me.txtCoBranchDivision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoBranchDivision.Location = New System.Drawing.Point(301, 761)
        Me.txtCoBranchDivision.Name = "txtCoBranchDivision"
        Me.txtCoBranchDivision.Size = New System.Drawing.Size(516, 21)
        Me.txtCoBranchDivision.TabIndex = 31
        '
        'chkIndividualHUFBranch2
        '
        Me.chkIndividualHUFBranch2.AutoSize = True
        Me.chkIndividualHUFBranch2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualHUFBranch2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndividualHUFBranch2.Location = New System.Drawing.Point(301, 1009)
        Me.chkIndividualHUFBranch2.Name = "chkIndividualHUFBranch2"
        Me.chkIndividualHUFBranch2.Size = New System.Drawing.Size(226, 20)
        Me.chkIndividualHUFBranch2.TabIndex = 43
        Me.chkIndividualHUFBranch2.Text = "Branch of Hindu Undivided Family"
        Me.chkIndividualHUFBranch2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkIndividualHUFBranch2.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Pink
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(657, 989)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(160, 16)
        Me.Label49.TabIndex = 149
        Me.Label49.Text = "Tick the appropriate entry"
        '
        'chkIndividualHUFBranch1
        '
        Me.chkIndividualHUFBranch1.AutoSize = True
        Me.chkIndividualHUFBranch1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualHUFBranch1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndividualHUFBranch1.Location = New System.Drawing.Point(27, 1007)
        Me.chkIndividualHUFBranch1.Name = "chkIndividualHUFBranch1"
        Me.chkIndividualHUFBranch1.Size = New System.Drawing.Size(198, 20)
        Me.chkIndividualHUFBranch1.TabIndex = 42
        Me.chkIndividualHUFBranch1.Text = "Branch of Individual Business"
        Me.chkIndividualHUFBranch1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkIndividualHUFBranch1.UseVisualStyleBackColor = True
        '
        'txtCoBranchLocation
        '
        Me.txtCoBranchLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoBranchLocation.Location = New System.Drawing.Point(301, 786)
        Me.txtCoBranchLocation.Name = "txtCoBranchLocation"
        Me.txtCoBranchLocation.Size = New System.Drawing.Size(516, 21)
        Me.txtCoBranchLocation.TabIndex = 32
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(24, 738)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(120, 16)
        Me.Label39.TabIndex = 110
        Me.Label39.Text = "Name of Company"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(24, 763)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(110, 16)
        Me.Label38.TabIndex = 111
        Me.Label38.Text = "Name of Division"
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Pink
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(21, 987)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(839, 19)
        Me.Label50.TabIndex = 146
        Me.Label50.Text = "f. Branch of Individual Business (Sole proprietorship concern) / Hindu Undivided " &
    "Family (Karta) :"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(24, 788)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(165, 16)
        Me.Label37.TabIndex = 112
        Me.Label37.Text = "Name / Location of Branch"
        '
        'txtMiddleName
        '
        Me.txtMiddleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiddleName.Location = New System.Drawing.Point(301, 963)
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.Size = New System.Drawing.Size(516, 21)
        Me.txtMiddleName.TabIndex = 41
        '
        'txtCoBranchPersonResponsible
        '
        Me.txtCoBranchPersonResponsible.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoBranchPersonResponsible.Location = New System.Drawing.Point(301, 811)
        Me.txtCoBranchPersonResponsible.Name = "txtCoBranchPersonResponsible"
        Me.txtCoBranchPersonResponsible.Size = New System.Drawing.Size(516, 21)
        Me.txtCoBranchPersonResponsible.TabIndex = 33
        '
        'txtFirstName
        '
        Me.txtFirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirstName.Location = New System.Drawing.Point(301, 940)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(516, 21)
        Me.txtFirstName.TabIndex = 40
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(25, 807)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(217, 32)
        Me.Label35.TabIndex = 115
        Me.Label35.Text = "Designation of  person responsible" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for *making payment / co" &
    "llecting tax"
        '
        'txtLastName
        '
        Me.txtLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLastName.Location = New System.Drawing.Point(301, 917)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(516, 21)
        Me.txtLastName.TabIndex = 39
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Pink
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(21, 852)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(839, 19)
        Me.Label36.TabIndex = 128
        Me.Label36.Text = "e. Individual / Hindu Undivided Family (Karta)"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(24, 964)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(89, 16)
        Me.Label41.TabIndex = 145
        Me.Label41.Text = "Middle Name"
        '
        'chkIndividualHUF2
        '
        Me.chkIndividualHUF2.AutoSize = True
        Me.chkIndividualHUF2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualHUF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndividualHUF2.Location = New System.Drawing.Point(301, 877)
        Me.chkIndividualHUF2.Name = "chkIndividualHUF2"
        Me.chkIndividualHUF2.Size = New System.Drawing.Size(167, 20)
        Me.chkIndividualHUF2.TabIndex = 35
        Me.chkIndividualHUF2.Text = "Hindu Undivided Family"
        Me.chkIndividualHUF2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkIndividualHUF2.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(24, 941)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(73, 16)
        Me.Label42.TabIndex = 144
        Me.Label42.Text = "First Name"
        '
        'chkIndividualHUF1
        '
        Me.chkIndividualHUF1.AutoSize = True
        Me.chkIndividualHUF1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualHUF1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndividualHUF1.Location = New System.Drawing.Point(27, 877)
        Me.chkIndividualHUF1.Name = "chkIndividualHUF1"
        Me.chkIndividualHUF1.Size = New System.Drawing.Size(81, 20)
        Me.chkIndividualHUF1.TabIndex = 34
        Me.chkIndividualHUF1.Text = "Individual"
        Me.chkIndividualHUF1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkIndividualHUF1.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(24, 918)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(137, 16)
        Me.Label43.TabIndex = 143
        Me.Label43.Text = "Last Name / Surname"
        '
        'chkIndividualPrefix3
        '
        Me.chkIndividualPrefix3.AutoSize = True
        Me.chkIndividualPrefix3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualPrefix3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndividualPrefix3.Location = New System.Drawing.Point(445, 898)
        Me.chkIndividualPrefix3.Name = "chkIndividualPrefix3"
        Me.chkIndividualPrefix3.Size = New System.Drawing.Size(65, 20)
        Me.chkIndividualPrefix3.TabIndex = 38
        Me.chkIndividualPrefix3.Text = "Kumari"
        Me.chkIndividualPrefix3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIndividualPrefix3.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(24, 899)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(257, 16)
        Me.Label44.TabIndex = 141
        Me.Label44.Text = "Title  (Tick appropriate entry for individual)"
        '
        'chkIndividualPrefix2
        '
        Me.chkIndividualPrefix2.AutoSize = True
        Me.chkIndividualPrefix2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualPrefix2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndividualPrefix2.Location = New System.Drawing.Point(372, 898)
        Me.chkIndividualPrefix2.Name = "chkIndividualPrefix2"
        Me.chkIndividualPrefix2.Size = New System.Drawing.Size(50, 20)
        Me.chkIndividualPrefix2.TabIndex = 37
        Me.chkIndividualPrefix2.Text = "Smt."
        Me.chkIndividualPrefix2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIndividualPrefix2.UseVisualStyleBackColor = True
        '
        'chkIndividualPrefix1
        '
        Me.chkIndividualPrefix1.AutoSize = True
        Me.chkIndividualPrefix1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIndividualPrefix1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndividualPrefix1.Location = New System.Drawing.Point(301, 897)
        Me.chkIndividualPrefix1.Name = "chkIndividualPrefix1"
        Me.chkIndividualPrefix1.Size = New System.Drawing.Size(47, 20)
        Me.chkIndividualPrefix1.TabIndex = 36
        Me.chkIndividualPrefix1.Text = "Shri"
        Me.chkIndividualPrefix1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIndividualPrefix1.UseVisualStyleBackColor = True
        '
        'frmForm49B
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(939, 749)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmForm49B"
        Me.Text = "TaxPro e-TDS  - Form No. 49B - TAN Application"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
