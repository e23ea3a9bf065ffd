<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormAIN
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormAIN))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnFillFromMaster = New System.Windows.Forms.Button()
        Me.btnInstructionAndFOrm = New System.Windows.Forms.Button()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.lblFY = New System.Windows.Forms.Label()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtVerCITAdd = New System.Windows.Forms.TextBox()
        Me.txtVerCITName = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtPlace1 = New System.Windows.Forms.TextBox()
        Me.mskDate1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtCapacity = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtVerName = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtEmail1 = New System.Windows.Forms.TextBox()
        Me.cmbState = New System.Windows.Forms.ComboBox()
        Me.txtSTD = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtPremises = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtRoad = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtTelephoneNo = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtPIN = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtFlat = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtPAOTAN = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtPAORegNo = New System.Windows.Forms.TextBox()
        Me.txtPAOCode = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtDeptName = New System.Windows.Forms.TextBox()
        Me.txtOfficeName = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.txtOther = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboSubMinistry = New System.Windows.Forms.ComboBox()
        Me.cboMinistry = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkState = New System.Windows.Forms.CheckBox()
        Me.chkCentral = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAddressOfCIT = New System.Windows.Forms.TextBox()
        Me.txtNameOfCIT = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnFillFromMaster)
        Me.Panel1.Controls.Add(Me.btnInstructionAndFOrm)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(992, 69)
        Me.Panel1.TabIndex = 0
        '
        'btnFillFromMaster
        '
        Me.btnFillFromMaster.BackColor = System.Drawing.Color.Transparent
        Me.btnFillFromMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFillFromMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillFromMaster.Image = CType(resources.GetObject("btnFillFromMaster.Image"), System.Drawing.Image)
        Me.btnFillFromMaster.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFillFromMaster.Location = New System.Drawing.Point(725, 31)
        Me.btnFillFromMaster.Name = "btnFillFromMaster"
        Me.btnFillFromMaster.Size = New System.Drawing.Size(132, 25)
        Me.btnFillFromMaster.TabIndex = 406
        Me.btnFillFromMaster.Text = "Fill From Master    "
        Me.btnFillFromMaster.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFillFromMaster.UseVisualStyleBackColor = False
        '
        'btnInstructionAndFOrm
        '
        Me.btnInstructionAndFOrm.BackColor = System.Drawing.Color.Transparent
        Me.btnInstructionAndFOrm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnInstructionAndFOrm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInstructionAndFOrm.Image = CType(resources.GetObject("btnInstructionAndFOrm.Image"), System.Drawing.Image)
        Me.btnInstructionAndFOrm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInstructionAndFOrm.Location = New System.Drawing.Point(585, 31)
        Me.btnInstructionAndFOrm.Name = "btnInstructionAndFOrm"
        Me.btnInstructionAndFOrm.Size = New System.Drawing.Size(137, 25)
        Me.btnInstructionAndFOrm.TabIndex = 405
        Me.btnInstructionAndFOrm.Text = "&Instruction && Form      "
        Me.btnInstructionAndFOrm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnInstructionAndFOrm.UseVisualStyleBackColor = False
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(557, 28)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 404
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(725, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(63, 25)
        Me.btnPrint.TabIndex = 402
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox2.Controls.Add(Me.txtTop)
        Me.GroupBox2.Controls.Add(Me.txtLeft)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.Label59)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(143, 37)
        Me.GroupBox2.TabIndex = 399
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(107, 13)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(34, 21)
        Me.txtTop.TabIndex = 1
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(40, 13)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(34, 21)
        Me.txtLeft.TabIndex = 0
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(79, 15)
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
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(96, 3)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(77, 16)
        Me.lblFY.TabIndex = 401
        Me.lblFY.Text = "2014-2015"
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(651, 3)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(71, 25)
        Me.btnPreview.TabIndex = 401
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
        Me.btnSave.Location = New System.Drawing.Point(585, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 25)
        Me.btnSave.TabIndex = 400
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(0, 3)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(94, 16)
        Me.Label60.TabIndex = 400
        Me.Label60.Text = "Financial Year"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(794, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(63, 25)
        Me.btnClose.TabIndex = 403
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(179, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(369, 38)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Application for allotment of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Accounts Office Identificat" & _
            "ion Number (AIN)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.AutoSize = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.txtVerCITAdd)
        Me.Panel2.Controls.Add(Me.txtVerCITName)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.txtPlace1)
        Me.Panel2.Controls.Add(Me.mskDate1)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.txtPlace)
        Me.Panel2.Controls.Add(Me.mskDate)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.txtCapacity)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.txtVerName)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.txtEmail1)
        Me.Panel2.Controls.Add(Me.cmbState)
        Me.Panel2.Controls.Add(Me.txtSTD)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.txtMobile)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.txtCity)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.txtPremises)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.txtRoad)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.txtTelephoneNo)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.txtPIN)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.txtEmail)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.txtFlat)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.txtArea)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.txtPAOTAN)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.txtPAORegNo)
        Me.Panel2.Controls.Add(Me.txtPAOCode)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.txtDeptName)
        Me.Panel2.Controls.Add(Me.txtOfficeName)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.cboState)
        Me.Panel2.Controls.Add(Me.txtOther)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.cboSubMinistry)
        Me.Panel2.Controls.Add(Me.cboMinistry)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.chkState)
        Me.Panel2.Controls.Add(Me.chkCentral)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txtAddressOfCIT)
        Me.Panel2.Controls.Add(Me.txtNameOfCIT)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 69)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(992, 644)
        Me.Panel2.TabIndex = 1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(451, 572)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(98, 16)
        Me.Label37.TabIndex = 149
        Me.Label37.Text = "Alternate Email"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(25, 855)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(868, 16)
        Me.Label49.TabIndex = 148
        Me.Label49.Text = "NSDL e-Governance Infrastructure Limited.1ST Floor, Times Tower Kamala Mills Comp" & _
            "ound, Senapati Bapat Marg, Lower Parel Mumbai - 400013 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(25, 836)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(426, 16)
        Me.Label48.TabIndex = 147
        Me.Label48.Text = "Duly verified form should be forwarded by CIT (TDS) to below address."
        '
        'txtVerCITAdd
        '
        Me.txtVerCITAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerCITAdd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVerCITAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerCITAdd.Location = New System.Drawing.Point(708, 821)
        Me.txtVerCITAdd.Name = "txtVerCITAdd"
        Me.txtVerCITAdd.Size = New System.Drawing.Size(237, 21)
        Me.txtVerCITAdd.TabIndex = 146
        '
        'txtVerCITName
        '
        Me.txtVerCITName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerCITName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVerCITName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerCITName.Location = New System.Drawing.Point(708, 798)
        Me.txtVerCITName.Name = "txtVerCITName"
        Me.txtVerCITName.Size = New System.Drawing.Size(246, 21)
        Me.txtVerCITName.TabIndex = 145
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(566, 824)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(139, 16)
        Me.Label47.TabIndex = 144
        Me.Label47.Text = "Address of CIT (TDS):"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(566, 800)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(125, 16)
        Me.Label46.TabIndex = 143
        Me.Label46.Text = "Name of CIT (TDS):"
        '
        'Label45
        '
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label45.Location = New System.Drawing.Point(720, 788)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(157, 1)
        Me.Label45.TabIndex = 142
        Me.Label45.Text = "Label45"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(566, 780)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(142, 16)
        Me.Label44.TabIndex = 141
        Me.Label44.Text = "Signature of CIT (TDS)"
        '
        'txtPlace1
        '
        Me.txtPlace1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPlace1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace1.Location = New System.Drawing.Point(74, 793)
        Me.txtPlace1.Name = "txtPlace1"
        Me.txtPlace1.Size = New System.Drawing.Size(135, 21)
        Me.txtPlace1.TabIndex = 140
        '
        'mskDate1
        '
        Me.mskDate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate1.Location = New System.Drawing.Point(74, 770)
        Me.mskDate1.Mask = "##/##/####"
        Me.mskDate1.Name = "mskDate1"
        Me.mskDate1.Size = New System.Drawing.Size(135, 21)
        Me.mskDate1.TabIndex = 139
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(25, 794)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(43, 16)
        Me.Label42.TabIndex = 138
        Me.Label42.Text = "Place"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(24, 772)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(37, 16)
        Me.Label43.TabIndex = 137
        Me.Label43.Text = "Date"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(230, 744)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(476, 16)
        Me.Label41.TabIndex = 136
        Me.Label41.Text = "The above application is completely filled and recommended for AIN allotment."
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(378, 725)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(180, 16)
        Me.Label40.TabIndex = 135
        Me.Label40.Text = "Verification by CIT (TDS)"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(381, 703)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(175, 16)
        Me.Label39.TabIndex = 134
        Me.Label39.Text = "For CIT (TDS) office use"
        '
        'Label38
        '
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label38.Location = New System.Drawing.Point(714, 678)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(157, 1)
        Me.Label38.TabIndex = 133
        Me.Label38.Text = "Label38"
        '
        'txtPlace
        '
        Me.txtPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlace.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(73, 678)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(135, 21)
        Me.txtPlace.TabIndex = 131
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate.Location = New System.Drawing.Point(73, 655)
        Me.mskDate.Mask = "##/##/####"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(135, 21)
        Me.mskDate.TabIndex = 130
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(24, 679)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(43, 16)
        Me.Label36.TabIndex = 129
        Me.Label36.Text = "Place"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(23, 657)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(37, 16)
        Me.Label35.TabIndex = 128
        Me.Label35.Text = "Date"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(23, 635)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(564, 16)
        Me.Label29.TabIndex = 127
        Me.Label29.Text = "do here by declare that what is stated above is true to the best of my/our knowle" & _
            "dge and belief."
        '
        'txtCapacity
        '
        Me.txtCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapacity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCapacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCapacity.Location = New System.Drawing.Point(743, 615)
        Me.txtCapacity.Name = "txtCapacity"
        Me.txtCapacity.Size = New System.Drawing.Size(199, 21)
        Me.txtCapacity.TabIndex = 126
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(609, 615)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(134, 16)
        Me.Label28.TabIndex = 125
        Me.Label28.Text = "in my/our capacity as"
        '
        'txtVerName
        '
        Me.txtVerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerName.Location = New System.Drawing.Point(62, 611)
        Me.txtVerName.Name = "txtVerName"
        Me.txtVerName.Size = New System.Drawing.Size(545, 21)
        Me.txtVerName.TabIndex = 124
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(23, 611)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 16)
        Me.Label21.TabIndex = 123
        Me.Label21.Text = "*I/We"
        '
        'txtEmail1
        '
        Me.txtEmail1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmail1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail1.Location = New System.Drawing.Point(664, 567)
        Me.txtEmail1.Name = "txtEmail1"
        Me.txtEmail1.Size = New System.Drawing.Size(278, 21)
        Me.txtEmail1.TabIndex = 122
        '
        'cmbState
        '
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATISHGARH", "UTTARAKHAND", "JHARKHAND", "ODISHA"})
        Me.cmbState.Location = New System.Drawing.Point(664, 499)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(278, 23)
        Me.cmbState.TabIndex = 102
        '
        'txtSTD
        '
        Me.txtSTD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSTD.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTD.Location = New System.Drawing.Point(163, 544)
        Me.txtSTD.Name = "txtSTD"
        Me.txtSTD.Size = New System.Drawing.Size(278, 21)
        Me.txtSTD.TabIndex = 104
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(451, 525)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 16)
        Me.Label22.TabIndex = 121
        Me.Label22.Text = "Mobile No."
        '
        'txtMobile
        '
        Me.txtMobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMobile.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMobile.Location = New System.Drawing.Point(664, 523)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(278, 21)
        Me.txtMobile.TabIndex = 106
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(451, 548)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(98, 16)
        Me.Label23.TabIndex = 120
        Me.Label23.Text = "Telephone No."
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(163, 500)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(278, 21)
        Me.txtCity.TabIndex = 100
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(37, 503)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(111, 16)
        Me.Label24.TabIndex = 119
        Me.Label24.Text = "Town/City/District"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(451, 502)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(134, 16)
        Me.Label25.TabIndex = 118
        Me.Label25.Text = "State /Union Territory"
        '
        'txtPremises
        '
        Me.txtPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPremises.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPremises.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPremises.Location = New System.Drawing.Point(664, 455)
        Me.txtPremises.Name = "txtPremises"
        Me.txtPremises.Size = New System.Drawing.Size(278, 21)
        Me.txtPremises.TabIndex = 96
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(451, 479)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(189, 16)
        Me.Label26.TabIndex = 117
        Me.Label26.Text = "Road/street/Lane/Post Village"
        '
        'txtRoad
        '
        Me.txtRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoad.Location = New System.Drawing.Point(664, 477)
        Me.txtRoad.Name = "txtRoad"
        Me.txtRoad.Size = New System.Drawing.Size(278, 21)
        Me.txtRoad.TabIndex = 98
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(451, 458)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(217, 16)
        Me.Label27.TabIndex = 116
        Me.Label27.Text = "Name of Premises/Building/Village"
        '
        'txtTelephoneNo
        '
        Me.txtTelephoneNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTelephoneNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTelephoneNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelephoneNo.Location = New System.Drawing.Point(664, 545)
        Me.txtTelephoneNo.Name = "txtTelephoneNo"
        Me.txtTelephoneNo.Size = New System.Drawing.Size(278, 21)
        Me.txtTelephoneNo.TabIndex = 103
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(37, 548)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(75, 16)
        Me.Label30.TabIndex = 113
        Me.Label30.Text = "STD Code:"
        '
        'txtPIN
        '
        Me.txtPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPIN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPIN.Location = New System.Drawing.Point(163, 522)
        Me.txtPIN.Name = "txtPIN"
        Me.txtPIN.Size = New System.Drawing.Size(278, 21)
        Me.txtPIN.TabIndex = 99
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(37, 524)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(30, 16)
        Me.Label31.TabIndex = 112
        Me.Label31.Text = "PIN"
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(163, 567)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(278, 21)
        Me.txtEmail.TabIndex = 101
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(37, 568)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(42, 16)
        Me.Label32.TabIndex = 111
        Me.Label32.Text = "Email"
        '
        'txtFlat
        '
        Me.txtFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFlat.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFlat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFlat.Location = New System.Drawing.Point(163, 454)
        Me.txtFlat.Name = "txtFlat"
        Me.txtFlat.Size = New System.Drawing.Size(278, 21)
        Me.txtFlat.TabIndex = 95
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(37, 478)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(87, 16)
        Me.Label33.TabIndex = 110
        Me.Label33.Text = "Area/Locality" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtArea
        '
        Me.txtArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArea.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArea.Location = New System.Drawing.Point(163, 476)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(278, 21)
        Me.txtArea.TabIndex = 97
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(37, 457)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(126, 16)
        Me.Label34.TabIndex = 109
        Me.Label34.Text = "Flat/Door/Block No."
        '
        'txtPAOTAN
        '
        Me.txtPAOTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAOTAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPAOTAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAOTAN.Location = New System.Drawing.Point(368, 401)
        Me.txtPAOTAN.Name = "txtPAOTAN"
        Me.txtPAOTAN.Size = New System.Drawing.Size(281, 21)
        Me.txtPAOTAN.TabIndex = 32
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(23, 438)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(148, 16)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = "9. Address of Applicant:"
        '
        'txtPAORegNo
        '
        Me.txtPAORegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAORegNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPAORegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAORegNo.Location = New System.Drawing.Point(368, 368)
        Me.txtPAORegNo.Name = "txtPAORegNo"
        Me.txtPAORegNo.Size = New System.Drawing.Size(281, 21)
        Me.txtPAORegNo.TabIndex = 29
        '
        'txtPAOCode
        '
        Me.txtPAOCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAOCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPAOCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAOCode.Location = New System.Drawing.Point(368, 346)
        Me.txtPAOCode.Name = "txtPAOCode"
        Me.txtPAOCode.Size = New System.Drawing.Size(281, 21)
        Me.txtPAOCode.TabIndex = 28
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(23, 403)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(244, 32)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "8. PAO/DTO/CDDO TAN:*" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    (Provided by Income tax Department)" & _
            " "
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(764, 683)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 16)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Signature"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(23, 368)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(296, 32)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "7. PAO/DTO/CDDO Registration No.:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   (Provided by Central Record Kee" & _
            "ping Agency) " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(23, 346)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(164, 16)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "6. PAO/DTO/CDDO Code:"
        '
        'txtDeptName
        '
        Me.txtDeptName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeptName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDeptName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeptName.Location = New System.Drawing.Point(368, 324)
        Me.txtDeptName.Name = "txtDeptName"
        Me.txtDeptName.Size = New System.Drawing.Size(574, 21)
        Me.txtDeptName.TabIndex = 23
        '
        'txtOfficeName
        '
        Me.txtOfficeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOfficeName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOfficeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOfficeName.Location = New System.Drawing.Point(368, 302)
        Me.txtOfficeName.Name = "txtOfficeName"
        Me.txtOfficeName.Size = New System.Drawing.Size(574, 21)
        Me.txtOfficeName.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(23, 324)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(148, 16)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "5. Name of Department:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(23, 302)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 16)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "4. Name of Office:*"
        '
        'cboState
        '
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.FormattingEnabled = True
        Me.cboState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "DADRA AND NAGAR H" & _
                    "AVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TRIPURA", "UTTAR PRADESH", "WEST BENGAL", "CHHATTISGARH", _
                    "UTTARAKHAND", "JHARKHAND", "TELANGANA", "ODISHA"})
        Me.cboState.Location = New System.Drawing.Point(368, 276)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(281, 23)
        Me.cboState.TabIndex = 19
        '
        'txtOther
        '
        Me.txtOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOther.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOther.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOther.Location = New System.Drawing.Point(368, 253)
        Me.txtOther.Name = "txtOther"
        Me.txtOther.Size = New System.Drawing.Size(281, 21)
        Me.txtOther.TabIndex = 18
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(23, 276)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(313, 16)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "3. Name of State (Applicable for State Government):"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 253)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(186, 16)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "2.2 Sub Ministry Name (Other):"
        '
        'cboSubMinistry
        '
        Me.cboSubMinistry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubMinistry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSubMinistry.FormattingEnabled = True
        Me.cboSubMinistry.Items.AddRange(New Object() {"Agriculture", "Atomic Energy", "Fertilizers", "Chemicals & Petrochemicals", "Civil Aviation & Tourism", "Coal", "Consumer Affairs, Food & Public Distribution", "Commerce & Textiles", "Environment & Forest and Ministry of Earth Science", "External affairs and Overseas Indian affairs", "Finance", "Central Board of Direct Taxes", "Central Board of Excise and Customs", "Controller of Aid Accounts and Audit", "Central Pension Accounting Office", "Food Processing Industries", "Health and Family Welfare", "Home Affairs and development of North Eastern Region", "Human Resource Development", "Industry", "Information and Broadcasting", "Telecommunication and Information Technology", "Labour", "Law and Justice and Company Affairs", "Personnel, Public Grievances and Pensions ", "Petroleum and Natural Gas", "Planning, Statistics and Programme Implementation", "Power", "New and Renewable Energy", "Rural Development and Panchayati Raj", "Science and Technology", "Space", "Steel", "Mines", "Social Justice and Empowerment", "Tribal Affairs", "D/o of Commerce (Supply Division)", "Shipping and Road Transport and Highways", "Urban Development, Urban Employment and Povery Alleviation", "Water Resources", "President's Secretariat", "Lok Sabha Secretariat", "Rajya Sabha Secretariat", "Election Commision", " Andaman and Nicobar Islands Administration", "Chandigarh Administration", "Dadra and Nagar Haveli", "Goa, Daman and Diu", "Lakshwadeep", "Pondicherry Administration", "Pay and Account Officers (Audit)", "Non-conventional energy sources", "Government of NCT of Delhi", "Others"})
        Me.cboSubMinistry.Location = New System.Drawing.Point(368, 218)
        Me.cboSubMinistry.Name = "cboSubMinistry"
        Me.cboSubMinistry.Size = New System.Drawing.Size(281, 23)
        Me.cboSubMinistry.TabIndex = 15
        '
        'cboMinistry
        '
        Me.cboMinistry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinistry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMinistry.FormattingEnabled = True
        Me.cboMinistry.Items.AddRange(New Object() {"01-Civil", "02-Railway", "03-Defence", "04-Telecommunication", "05-Post"})
        Me.cboMinistry.Location = New System.Drawing.Point(368, 193)
        Me.cboMinistry.Name = "cboMinistry"
        Me.cboMinistry.Size = New System.Drawing.Size(281, 23)
        Me.cboMinistry.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(23, 218)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(333, 32)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "2.1 Sub Ministry Name:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    (Applicable for Civil Ministry code a" & _
            "s per Annexure II) "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(23, 193)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(335, 16)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "2. Name of Ministry (Applicable for Central Government)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'chkState
        '
        Me.chkState.AutoSize = True
        Me.chkState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkState.Location = New System.Drawing.Point(527, 173)
        Me.chkState.Name = "chkState"
        Me.chkState.Size = New System.Drawing.Size(131, 20)
        Me.chkState.TabIndex = 11
        Me.chkState.Text = "State Government"
        Me.chkState.UseVisualStyleBackColor = True
        '
        'chkCentral
        '
        Me.chkCentral.AutoSize = True
        Me.chkCentral.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCentral.Location = New System.Drawing.Point(368, 173)
        Me.chkCentral.Name = "chkCentral"
        Me.chkCentral.Size = New System.Drawing.Size(142, 20)
        Me.chkCentral.TabIndex = 10
        Me.chkCentral.Text = "Central Government"
        Me.chkCentral.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(23, 173)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(302, 16)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "1. Category of the applicant * (Tick as applicable) " & Global.Microsoft.VisualBasic.ChrW(9) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(23, 151)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(519, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "[Fields marked with * are mandatory. Please refer the instructions before filling" & _
            " the form]"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(713, 16)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "We hereby request that an Accounts Office Identification number be allotted to us" & _
            ". We give below necessary particulars. "
        '
        'txtAddressOfCIT
        '
        Me.txtAddressOfCIT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddressOfCIT.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddressOfCIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddressOfCIT.Location = New System.Drawing.Point(161, 58)
        Me.txtAddressOfCIT.Multiline = True
        Me.txtAddressOfCIT.Name = "txtAddressOfCIT"
        Me.txtAddressOfCIT.Size = New System.Drawing.Size(488, 57)
        Me.txtAddressOfCIT.TabIndex = 6
        '
        'txtNameOfCIT
        '
        Me.txtNameOfCIT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameOfCIT.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNameOfCIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameOfCIT.Location = New System.Drawing.Point(161, 36)
        Me.txtNameOfCIT.Name = "txtNameOfCIT"
        Me.txtNameOfCIT.Size = New System.Drawing.Size(488, 21)
        Me.txtNameOfCIT.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Sir,"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(137, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Address of CIT Office:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Name of CIT Office:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "CIT (TDS)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "To,"
        '
        'frmFormAIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 713)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFormAIN"
        Me.Text = "Application for AIN"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNameOfCIT As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAddressOfCIT As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkState As System.Windows.Forms.CheckBox
    Friend WithEvents chkCentral As System.Windows.Forms.CheckBox
    Friend WithEvents cboMinistry As System.Windows.Forms.ComboBox
    Friend WithEvents cboSubMinistry As System.Windows.Forms.ComboBox
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtDeptName As System.Windows.Forms.TextBox
    Friend WithEvents txtOfficeName As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents txtPAOCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPAOTAN As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtPAORegNo As System.Windows.Forms.TextBox
    Friend WithEvents cmbState As System.Windows.Forms.ComboBox
    Friend WithEvents txtSTD As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtPremises As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtRoad As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtTelephoneNo As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtPIN As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtFlat As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtArea As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtEmail1 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtCapacity As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtVerName As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtVerCITAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtVerCITName As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtPlace1 As System.Windows.Forms.TextBox
    Friend WithEvents mskDate1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents mskDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents btnInstructionAndFOrm As System.Windows.Forms.Button
    Friend WithEvents btnFillFromMaster As System.Windows.Forms.Button
End Class
