Partial Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssesseeIndex))
        Me.PicRestoreBk.Margin = New System.Windows.Forms.Padding(4)
        Me.PicRestoreBk.Name = "PicRestoreBk"
        Me.PicRestoreBk.Size = New System.Drawing.Size(32, 32)
        Me.PicRestoreBk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicRestoreBk.TabIndex = 94
        Me.PicRestoreBk.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicRestoreBk, "Restore Backup for Selected Assessee")
        '
        'lnRenewalRequest
        '
        Me.lnRenewalRequest.AutoSize = True
        Me.lnRenewalRequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lnRenewalRequest.LinkColor = System.Drawing.Color.Red
        Me.lnRenewalRequest.Location = New System.Drawing.Point(298, 63)
        Me.lnRenewalRequest.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnRenewalRequest.Name = "lnRenewalRequest"
        Me.lnRenewalRequest.Size = New System.Drawing.Size(129, 18)
        Me.lnRenewalRequest.TabIndex = 93
        Me.lnRenewalRequest.TabStop = True
        Me.lnRenewalRequest.Text = "Renewal Details"
        Me.ToolTip1.SetToolTip(Me.lnRenewalRequest, "Know Your Renewal Details")
        '
        'cboFY
        '
        Me.cboFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboFY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFY.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFY.FormattingEnabled = True
        Me.cboFY.Location = New System.Drawing.Point(137, 57)
        Me.cboFY.Margin = New System.Windows.Forms.Padding(4)
        Me.cboFY.Name = "cboFY"
        Me.cboFY.Size = New System.Drawing.Size(140, 26)
        Me.cboFY.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.cboFY, "Financial Year")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(38, 62)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 18)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Tax Year"
        '
        'picMaster
        '
        Me.picMaster.BackgroundImage = My.Resources.Resources.Salary
        Me.picMaster.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picMaster.Location = New System.Drawing.Point(7, 13)
        Me.picMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.picMaster.Name = "picMaster"
        Me.picMaster.Size = New System.Drawing.Size(40, 37)
        Me.picMaster.TabIndex = 0
        Me.picMaster.TabStop = False
        '
        'picMasterMouseOver
        '
        Me.picMasterMouseOver.BackgroundImage = My.Resources.Resources.SalaryMouseOver1
        Me.picMasterMouseOver.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picMasterMouseOver.Location = New System.Drawing.Point(7, 13)
        Me.picMasterMouseOver.Margin = New System.Windows.Forms.Padding(4)
        Me.picMasterMouseOver.Name = "picMasterMouseOver"
        Me.picMasterMouseOver.Size = New System.Drawing.Size(40, 37)
        Me.picMasterMouseOver.TabIndex = 1
        Me.picMasterMouseOver.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMasterMouseOver, "Deductee Master")
        Me.picMasterMouseOver.Visible = False
        '
        'picDelete
        '
        Me.picDelete.BackgroundImage = My.Resources.Resources.Delete
        Me.picDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDelete.Location = New System.Drawing.Point(89, 13)
        Me.picDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.picDelete.Name = "picDelete"
        Me.picDelete.Size = New System.Drawing.Size(40, 37)
        Me.picDelete.TabIndex = 4
        Me.picDelete.TabStop = False
        '
        'picWinCalc
        '
        Me.picWinCalc.BackgroundImage = My.Resources.Resources.WinCalc_Default
        Me.picWinCalc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picWinCalc.Location = New System.Drawing.Point(131, 13)
        Me.picWinCalc.Margin = New System.Windows.Forms.Padding(4)
        Me.picWinCalc.Name = "picWinCalc"
        Me.picWinCalc.Size = New System.Drawing.Size(40, 37)
        Me.picWinCalc.TabIndex = 6
        Me.picWinCalc.TabStop = False
        '
        'picDeleteMouseOver
        '
        Me.picDeleteMouseOver.BackgroundImage = My.Resources.Resources.Delete_Assessee1
        Me.picDeleteMouseOver.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDeleteMouseOver.Location = New System.Drawing.Point(89, 13)
        Me.picDeleteMouseOver.Margin = New System.Windows.Forms.Padding(4)
        Me.picDeleteMouseOver.Name = "picDeleteMouseOver"
        Me.picDeleteMouseOver.Size = New System.Drawing.Size(40, 37)
        Me.picDeleteMouseOver.TabIndex = 5
        Me.picDeleteMouseOver.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picDeleteMouseOver, "Delete Selected Assessee.")
        Me.picDeleteMouseOver.Visible = False
        '
        'picWinCalcMouseOver
        '
        Me.picWinCalcMouseOver.BackgroundImage = My.Resources.Resources.WinCalc
        Me.picWinCalcMouseOver.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picWinCalcMouseOver.Location = New System.Drawing.Point(131, 13)
        Me.picWinCalcMouseOver.Margin = New System.Windows.Forms.Padding(4)
        Me.picWinCalcMouseOver.Name = "picWinCalcMouseOver"
        Me.picWinCalcMouseOver.Size = New System.Drawing.Size(40, 37)
        Me.picWinCalcMouseOver.TabIndex = 7
        Me.picWinCalcMouseOver.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picWinCalcMouseOver, "Open Windows Calculator")
        Me.picWinCalcMouseOver.Visible = False
        '
        'picTPCalc
        '
        Me.picTPCalc.BackgroundImage = My.Resources.Resources.TPCalc_Default
        Me.picTPCalc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picTPCalc.Location = New System.Drawing.Point(172, 13)
        Me.picTPCalc.Margin = New System.Windows.Forms.Padding(4)
        Me.picTPCalc.Name = "picTPCalc"
        Me.picTPCalc.Size = New System.Drawing.Size(40, 37)
        Me.picTPCalc.TabIndex = 8
        Me.picTPCalc.TabStop = False
        '
        'picTPCalcMouseOver
        '
        Me.picTPCalcMouseOver.BackgroundImage = My.Resources.Resources.TPCalc
        Me.picTPCalcMouseOver.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picTPCalcMouseOver.Location = New System.Drawing.Point(172, 13)
        Me.picTPCalcMouseOver.Margin = New System.Windows.Forms.Padding(4)
        Me.picTPCalcMouseOver.Name = "picTPCalcMouseOver"
        Me.picTPCalcMouseOver.Size = New System.Drawing.Size(40, 37)
        Me.picTPCalcMouseOver.TabIndex = 9
        Me.picTPCalcMouseOver.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picTPCalcMouseOver, "Open GalreRen Income Tax and TDS Calculator")
        Me.picTPCalcMouseOver.Visible = False
        '
        'picHelp
        '
        Me.picHelp.BackgroundImage = My.Resources.Resources.Help2
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picHelp.Location = New System.Drawing.Point(213, 13)
        Me.picHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(40, 37)
        Me.picHelp.TabIndex = 10
        Me.picHelp.TabStop = False
        '
        'picHelpMouseOver
        '
        Me.picHelpMouseOver.BackgroundImage = My.Resources.Resources.Help1
        Me.picHelpMouseOver.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picHelpMouseOver.Location = New System.Drawing.Point(213, 13)
        Me.picHelpMouseOver.Margin = New System.Windows.Forms.Padding(4)
        Me.picHelpMouseOver.Name = "picHelpMouseOver"
        Me.picHelpMouseOver.Size = New System.Drawing.Size(40, 37)
        Me.picHelpMouseOver.TabIndex = 11
        Me.picHelpMouseOver.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picHelpMouseOver, "GalreRen e-TDS Help Document")
        Me.picHelpMouseOver.Visible = False
        '
        'picLiveUpdate
        '
        Me.picLiveUpdate.BackgroundImage = My.Resources.Resources.Online_Update_Default
        Me.picLiveUpdate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLiveUpdate.Location = New System.Drawing.Point(255, 13)
        Me.picLiveUpdate.Margin = New System.Windows.Forms.Padding(4)
        Me.picLiveUpdate.Name = "picLiveUpdate"
        Me.picLiveUpdate.Size = New System.Drawing.Size(40, 37)
        Me.picLiveUpdate.TabIndex = 12
        Me.picLiveUpdate.TabStop = False
        '
        'picLiveUpdateMouseOver
        '
        Me.picLiveUpdateMouseOver.BackgroundImage = My.Resources.Resources.Online_Uodate
        Me.picLiveUpdateMouseOver.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picLiveUpdateMouseOver.Location = New System.Drawing.Point(255, 13)
        Me.picLiveUpdateMouseOver.Margin = New System.Windows.Forms.Padding(4)
        Me.picLiveUpdateMouseOver.Name = "picLiveUpdateMouseOver"
        Me.picLiveUpdateMouseOver.Size = New System.Drawing.Size(40, 37)
        Me.picLiveUpdateMouseOver.TabIndex = 13
        Me.picLiveUpdateMouseOver.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picLiveUpdateMouseOver, "Online Update GalreRen e-TDS")
        Me.picLiveUpdateMouseOver.Visible = False
        '
        'picAutoBAckup
        '
        Me.picAutoBAckup.BackgroundImage = My.Resources.Resources.Auto_Backup_Default
        Me.picAutoBAckup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picAutoBAckup.Location = New System.Drawing.Point(296, 13)
        Me.picAutoBAckup.Margin = New System.Windows.Forms.Padding(4)
        Me.picAutoBAckup.Name = "picAutoBAckup"
        Me.picAutoBAckup.Size = New System.Drawing.Size(40, 37)
        Me.picAutoBAckup.TabIndex = 14
        Me.picAutoBAckup.TabStop = False
        '
        'picAutoBackupMouseover
        '
        Me.picAutoBackupMouseover.BackgroundImage = My.Resources.Resources.TaxPro_Autobackup
        Me.picAutoBackupMouseover.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picAutoBackupMouseover.Location = New System.Drawing.Point(296, 13)
        Me.picAutoBackupMouseover.Margin = New System.Windows.Forms.Padding(4)
        Me.picAutoBackupMouseover.Name = "picAutoBackupMouseover"
        Me.picAutoBackupMouseover.Size = New System.Drawing.Size(40, 37)
        Me.picAutoBackupMouseover.TabIndex = 15
        Me.picAutoBackupMouseover.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picAutoBackupMouseover, "Run Backup Utility")
        Me.picAutoBackupMouseover.Visible = False
        '
        'picAbout
        '
        Me.picAbout.BackgroundImage = My.Resources.Resources.About
        Me.picAbout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picAbout.Location = New System.Drawing.Point(339, 13)
        Me.picAbout.Margin = New System.Windows.Forms.Padding(4)
        Me.picAbout.Name = "picAbout"
        Me.picAbout.Size = New System.Drawing.Size(40, 37)
        Me.picAbout.TabIndex = 16
        Me.picAbout.TabStop = False
        '
        'picAboutMouseOver
        '
        Me.picAboutMouseOver.BackgroundImage = My.Resources.Resources.About1
        Me.picAboutMouseOver.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picAboutMouseOver.Location = New System.Drawing.Point(339, 13)
        Me.picAboutMouseOver.Margin = New System.Windows.Forms.Padding(4)
        Me.picAboutMouseOver.Name = "picAboutMouseOver"
        Me.picAboutMouseOver.Size = New System.Drawing.Size(40, 37)
        Me.picAboutMouseOver.TabIndex = 17
        Me.picAboutMouseOver.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picAboutMouseOver, "About GalreRen e-TDS")
        Me.picAboutMouseOver.Visible = False
        '
        'picSetting
        '
        Me.picSetting.BackgroundImage = CType(resources.GetObject("picSetting.BackgroundImage"), System.Drawing.Image)
        Me.picSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picSetting.Location = New System.Drawing.Point(48, 13)
        Me.picSetting.Margin = New System.Windows.Forms.Padding(4)
        Me.picSetting.Name = "picSetting"
        Me.picSetting.Size = New System.Drawing.Size(40, 37)
        Me.picSetting.TabIndex = 2
        Me.picSetting.TabStop = False
        '
        'pnlSettingMouseOver
        '
        Me.pnlSettingMouseOver.BackColor = System.Drawing.Color.BlueViolet
        Me.pnlSettingMouseOver.BackgroundImage = CType(resources.GetObject("pnlSettingMouseOver.BackgroundImage"), System.Drawing.Image)
        Me.pnlSettingMouseOver.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlSettingMouseOver.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSettingMouseOver.Controls.Add(Me.picSettingMouseOver)
        Me.pnlSettingMouseOver.Location = New System.Drawing.Point(48, 13)
        Me.pnlSettingMouseOver.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlSettingMouseOver.Name = "pnlSettingMouseOver"
        Me.pnlSettingMouseOver.Size = New System.Drawing.Size(39, 36)
        Me.pnlSettingMouseOver.TabIndex = 20
        Me.pnlSettingMouseOver.Visible = False
        '
        'picSettingMouseOver
        '
        Me.picSettingMouseOver.BackColor = System.Drawing.Color.Transparent
        Me.picSettingMouseOver.BackgroundImage = CType(resources.GetObject("picSettingMouseOver.BackgroundImage"), System.Drawing.Image)
        Me.picSettingMouseOver.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picSettingMouseOver.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picSettingMouseOver.ImageLocation = ""
        Me.picSettingMouseOver.InitialImage = Nothing
        Me.picSettingMouseOver.Location = New System.Drawing.Point(0, 0)
        Me.picSettingMouseOver.Margin = New System.Windows.Forms.Padding(4)
        Me.picSettingMouseOver.Name = "picSettingMouseOver"
        Me.picSettingMouseOver.Size = New System.Drawing.Size(37, 34)
        Me.picSettingMouseOver.TabIndex = 3
        Me.picSettingMouseOver.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picSettingMouseOver, "Application & Database Setting")
        Me.picSettingMouseOver.Visible = False
        '
        'txtPAN
        '
        Me.txtPAN.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPAN.Location = New System.Drawing.Point(139, 18)
        Me.txtPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAN.MaxLength = 10
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(116, 26)
        Me.txtPAN.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtPAN, "Permanent Account Number")
        '
        'grpMain
        '
        Me.grpMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpMain.BackColor = System.Drawing.Color.Transparent
        Me.grpMain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpMain.Controls.Add(Me.mskTAD)
        Me.grpMain.Controls.Add(Me.Label48)
        Me.grpMain.Controls.Add(Me.txtITDPwd)
        Me.grpMain.Controls.Add(Me.grpLogin)
        Me.grpMain.Controls.Add(Me.grpBank)
        Me.grpMain.Controls.Add(Me.Label46)
        Me.grpMain.Controls.Add(Me.txtGSTIN)
        Me.grpMain.Controls.Add(Me.grpDSC)
        Me.grpMain.Controls.Add(Me.grpGovt)
        Me.grpMain.Controls.Add(Me.picAutoFillAssesseeInfo)
        Me.grpMain.Controls.Add(Me.grpReturnStatus)
        Me.grpMain.Controls.Add(Me.picAutoFillNameFromPAN)
        Me.grpMain.Controls.Add(Me.btnExit)
        Me.grpMain.Controls.Add(Me.grpAuthorizePerson)
        Me.grpMain.Controls.Add(Me.grpOption)
        Me.grpMain.Controls.Add(Me.mskDOB)
        Me.grpMain.Controls.Add(Me.picGTalk)
        Me.grpMain.Controls.Add(Me.piCTwiter)
        Me.grpMain.Controls.Add(Me.cboResStatus)
        Me.grpMain.Controls.Add(Me.picFaceBook)
        Me.grpMain.Controls.Add(Me.btnCancel)
        Me.grpMain.Controls.Add(Me.Label190)
        Me.grpMain.Controls.Add(Me.cboDeductorType)
        Me.grpMain.Controls.Add(Me.Label81)
        Me.grpMain.Controls.Add(Me.cboStatus)
        Me.grpMain.Controls.Add(Me.txtRemark)
        Me.grpMain.Controls.Add(Me.Label110)
        Me.grpMain.Controls.Add(Me.btnSave)
        Me.grpMain.Controls.Add(Me.Label109)
        Me.grpMain.Controls.Add(Me.txtFileNo)
        Me.grpMain.Controls.Add(Me.txtAadhaarNo)
        Me.grpMain.Controls.Add(Me.lblAadhaar)
        Me.grpMain.Controls.Add(Me.Label107)
        Me.grpMain.Controls.Add(Me.cboSubGroupMain)
        Me.grpMain.Controls.Add(Me.cboGroupMain)
        Me.grpMain.Controls.Add(Me.Label106)
        Me.grpMain.Controls.Add(Me.cboWard)
        Me.grpMain.Controls.Add(Me.Label104)
        Me.grpMain.Controls.Add(Me.cboGender)
        Me.grpMain.Controls.Add(Me.Label103)
        Me.grpMain.Controls.Add(Me.cboCategoryMain)
        Me.grpMain.Controls.Add(Me.Label88)
        Me.grpMain.Controls.Add(Me.txtBranchName)
        Me.grpMain.Controls.Add(Me.Label87)
        Me.grpMain.Controls.Add(Me.txtOfficeName)
        Me.grpMain.Controls.Add(Me.Label86)
        Me.grpMain.Controls.Add(Me.Label85)
        Me.grpMain.Controls.Add(Me.txtFatherName)
        Me.grpMain.Controls.Add(Me.txtLName)
        Me.grpMain.Controls.Add(Me.txtMName)
        Me.grpMain.Controls.Add(Me.txtFName)
        Me.grpMain.Controls.Add(Me.lblFatherName)
        Me.grpMain.Controls.Add(Me.txtPrefix)
        Me.grpMain.Controls.Add(Me.Label83)
        Me.grpMain.Controls.Add(Me.Label82)
        Me.grpMain.Controls.Add(Me.txtTAN)
        Me.grpMain.Controls.Add(Me.txtPAN)
        Me.grpMain.Controls.Add(Me.Label80)
        Me.grpMain.Controls.Add(Me.Label79)
        Me.grpMain.Controls.Add(Me.grpAddress)
        Me.grpMain.Controls.Add(Me.grpContacts)
        Me.grpMain.Controls.Add(Me.grpCIT)
        Me.grpMain.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMain.Location = New System.Drawing.Point(477, 79)
        Me.grpMain.Margin = New System.Windows.Forms.Padding(4)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Padding = New System.Windows.Forms.Padding(4)
        Me.grpMain.Size = New System.Drawing.Size(921, 698)
        Me.grpMain.TabIndex = 44
        Me.grpMain.TabStop = False
        '
        'mskTAD
        '
        Me.mskTAD.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskTAD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskTAD.Location = New System.Drawing.Point(301, 19)
        Me.mskTAD.Margin = New System.Windows.Forms.Padding(4)
        Me.mskTAD.Mask = "##/##/####"
        Me.mskTAD.Name = "mskTAD"
        Me.mskTAD.Size = New System.Drawing.Size(97, 26)
        Me.mskTAD.TabIndex = 97
        Me.ToolTip1.SetToolTip(Me.mskTAD, "TAN Allotment Date.")
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Red
        Me.Label48.Location = New System.Drawing.Point(259, 22)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(39, 17)
        Me.Label48.TabIndex = 96
        Me.Label48.Text = "TAD"
        '
        'txtITDPwd
        '
        Me.txtITDPwd.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtITDPwd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtITDPwd.Location = New System.Drawing.Point(259, 47)
        Me.txtITDPwd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtITDPwd.MaxLength = 50
        Me.txtITDPwd.Name = "txtITDPwd"
        Me.txtITDPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtITDPwd.Size = New System.Drawing.Size(117, 26)
        Me.txtITDPwd.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me.txtITDPwd, "Income Tax Portal login password.")
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(637, 139)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(64, 20)
        Me.Label46.TabIndex = 22
        Me.Label46.Text = "GSTIN"
        '
        'txtGSTIN
        '
        Me.txtGSTIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtGSTIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGSTIN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtGSTIN.Location = New System.Drawing.Point(711, 136)
        Me.txtGSTIN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtGSTIN.MaxLength = 15
        Me.txtGSTIN.Name = "txtGSTIN"
        Me.txtGSTIN.Size = New System.Drawing.Size(177, 26)
        Me.txtGSTIN.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.txtGSTIN, "Goods and Service Tax Number (GSTIN) of Employer / Deductor / Collector")
        '
        'grpDSC
        '
        Me.grpDSC.BackColor = System.Drawing.Color.Transparent
        Me.grpDSC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpDSC.Controls.Add(Me.cboNameOfIssuingAuthority)
        Me.grpDSC.Controls.Add(Me.cboClassOfDSC)
        Me.grpDSC.Controls.Add(Me.txtDesignation)
        Me.grpDSC.Controls.Add(Me.Label43)
        Me.grpDSC.Controls.Add(Me.txtNameOfAuthoritySignatory)
        Me.grpDSC.Controls.Add(Me.Label11)
        Me.grpDSC.Controls.Add(Me.txtEmailID)
        Me.grpDSC.Controls.Add(Me.txtDSCSerialNo)
        Me.grpDSC.Controls.Add(Me.Label10)
        Me.grpDSC.Controls.Add(Me.Label12)
        Me.grpDSC.Controls.Add(Me.Label13)
        Me.grpDSC.Controls.Add(Me.txtDesignationOfDSCHolder)
        Me.grpDSC.Controls.Add(Me.Label14)
        Me.grpDSC.Controls.Add(Me.txtContactNo)
        Me.grpDSC.Controls.Add(Me.Label15)
        Me.grpDSC.Controls.Add(Me.txtNameOfDSC)
        Me.grpDSC.Controls.Add(Me.Label16)
        Me.grpDSC.Controls.Add(Me.Label41)
        Me.grpDSC.Controls.Add(Me.txtUserID)
        Me.grpDSC.Controls.Add(Me.Label42)
        Me.grpDSC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpDSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDSC.Location = New System.Drawing.Point(968, 105)
        Me.grpDSC.Margin = New System.Windows.Forms.Padding(4)
        Me.grpDSC.Name = "grpDSC"
        Me.grpDSC.Padding = New System.Windows.Forms.Padding(4)
        Me.grpDSC.Size = New System.Drawing.Size(55, 235)
        Me.grpDSC.TabIndex = 94
        Me.grpDSC.TabStop = False
        Me.grpDSC.Text = "TRACES DSC Registration Details"
        Me.grpDSC.Visible = False
        '
        'cboNameOfIssuingAuthority
        '
        Me.cboNameOfIssuingAuthority.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboNameOfIssuingAuthority.DropDownWidth = 800
        Me.cboNameOfIssuingAuthority.FormattingEnabled = True
        Me.cboNameOfIssuingAuthority.Items.AddRange(New Object() {"TCS-CA - Sub CA for APTS", "(n)Code Solutions", "(n)Code Solutions CA 2011-1", "(n)Code Solutions CA 2014", "e-Mudhra Class 2 Gold Individual SubCA", "e-Mudhra Class 2 Gold Organisation SubCA", "e-Mudhra Class 3 Platinum Individual SubCA", "e-Mudhra Class 3 Platinum Organisation SubCA", "e-Mudhra Sub CA Class 2 for Document Signer 2014", "e-Mudhra Sub CA for APTS 2014", "e-Mudhra Sub CA for Class 2 Device 2014", "e-Mudhra Sub CA for Class 2 Individual 2011", "e-Mudhra Sub CA for Class 2 Individual 2014", "e-Mudhra Sub CA for Class 2 Organisation 2011", "e-Mudhra Sub CA for Class 2 Organisation 2014", "e-Mudhra Sub CA for Class 3 Device 2014", "e-Mudhra Sub CA for Class 3 Individual 2011", "e-Mudhra Sub CA for Class 3 Individual 2014", "e-Mudhra Sub CA for Class 3 Organisation 2011", "e-Mudhra Sub CA for Class 3 Organisation 2014", "e-Mudhra Sub CA for DGFT 2014", "IDRBT CA 2011", "IDRBT CA 2014", "IDRBT Certifying  Authority", "IDRBT CERTIFYING AUTHORITY", "NIC Certifying Authority", "NIC sub-CA for NIC 2011", "NIC sub-CA for NIC 2014", "NSDL - Certifying Authority", "NSDL - Issuing Authority", "NSE.IT RCAI Class 2 CA", "Safescrypt India-RCAI Class 3 Consumer CA", "Safescrypt RCAI Class 2 Consumer Individual Subscriber CA", "Safescrypt RCAI Class 2 OnSite Individual Subscriber CA", "SafeScrypt sub-CA for RCAI Class 2 2011", "SafeScrypt sub-CA for RCAI Class 2 2012", "SafeScrypt sub-CA for RCAI Class 2 2014", "SafeScrypt sub-CA for RCAI Class 3 2011", "SafeScrypt sub-CA for RCAI Class 3 2012", "SafeScrypt sub-CA for RCAI Class3 2014", "Tata Consultancy Services Certifying Authority", "TCS CA 2011", "TCS sub-CA for APTS 2011", "TCS sub-CA for ICAI 2011", "TCS sub-CA for TCS 2011", "TCS sub-CA for TCS 2014", "TCS sub-CA for TCS 2014 - 1", "TCS sub-CA for TCS FileSigner Pi 2012"})
        Me.cboNameOfIssuingAuthority.Location = New System.Drawing.Point(267, 117)
        Me.cboNameOfIssuingAuthority.Margin = New System.Windows.Forms.Padding(4)
        Me.cboNameOfIssuingAuthority.Name = "cboNameOfIssuingAuthority"
        Me.cboNameOfIssuingAuthority.Size = New System.Drawing.Size(224, 28)
        Me.cboNameOfIssuingAuthority.TabIndex = 6
        '
        'cboClassOfDSC
        '
        Me.cboClassOfDSC.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboClassOfDSC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClassOfDSC.DropDownWidth = 300
        Me.cboClassOfDSC.FormattingEnabled = True
        Me.cboClassOfDSC.Items.AddRange(New Object() {"Class 2", "Class 3"})
        Me.cboClassOfDSC.Location = New System.Drawing.Point(631, 27)
        Me.cboClassOfDSC.Margin = New System.Windows.Forms.Padding(4)
        Me.cboClassOfDSC.Name = "cboClassOfDSC"
        Me.cboClassOfDSC.Size = New System.Drawing.Size(248, 28)
        Me.cboClassOfDSC.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cboClassOfDSC, "Class of DSC")
        '
        'txtDesignation
        '
        Me.txtDesignation.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Location = New System.Drawing.Point(631, 146)
        Me.txtDesignation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(249, 26)
        Me.txtDesignation.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtDesignation, "Designation of the Authorised Signatory")
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(507, 150)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(108, 20)
        Me.Label43.TabIndex = 97
        Me.Label43.Text = "Designation  "
        '
        'txtNameOfAuthoritySignatory
        '
        Me.txtNameOfAuthoritySignatory.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNameOfAuthoritySignatory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameOfAuthoritySignatory.Location = New System.Drawing.Point(267, 146)
        Me.txtNameOfAuthoritySignatory.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNameOfAuthoritySignatory.Name = "txtNameOfAuthoritySignatory"
        Me.txtNameOfAuthoritySignatory.Size = New System.Drawing.Size(226, 26)
        Me.txtNameOfAuthoritySignatory.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtNameOfAuthoritySignatory, "Name of Authorised Signatory")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(1, 150)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(218, 20)
        Me.Label11.TabIndex = 95
        Me.Label11.Text = "Authorised Signatory Name "
        '
        'txtEmailID
        '
        Me.txtEmailID.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtEmailID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmailID.Location = New System.Drawing.Point(631, 87)
        Me.txtEmailID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmailID.Name = "txtEmailID"
        Me.txtEmailID.Size = New System.Drawing.Size(249, 26)
        Me.txtEmailID.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtEmailID, "Email ID of the concerned person")
        '
        'txtDSCSerialNo
        '
        Me.txtDSCSerialNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDSCSerialNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDSCSerialNo.Location = New System.Drawing.Point(631, 117)
        Me.txtDSCSerialNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDSCSerialNo.Name = "txtDSCSerialNo"
        Me.txtDSCSerialNo.Size = New System.Drawing.Size(249, 26)
        Me.txtDSCSerialNo.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtDSCSerialNo, "DSC serial number ")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(0, 121)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(245, 20)
        Me.Label10.TabIndex = 91
        Me.Label10.Text = "Name of DSC issuing authority "
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(507, 121)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(117, 20)
        Me.Label12.TabIndex = 85
        Me.Label12.Text = "DSC serial No"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(507, 91)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(78, 20)
        Me.Label13.TabIndex = 83
        Me.Label13.Text = "Email ID "
        '
        'txtDesignationOfDSCHolder
        '
        Me.txtDesignationOfDSCHolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDesignationOfDSCHolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignationOfDSCHolder.Location = New System.Drawing.Point(267, 87)
        Me.txtDesignationOfDSCHolder.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDesignationOfDSCHolder.Name = "txtDesignationOfDSCHolder"
        Me.txtDesignationOfDSCHolder.Size = New System.Drawing.Size(226, 26)
        Me.txtDesignationOfDSCHolder.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtDesignationOfDSCHolder, "Designation of DSC holder ")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(0, 91)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(213, 20)
        Me.Label14.TabIndex = 81
        Me.Label14.Text = "Designation of DSC Holder"
        '
        'txtContactNo
        '
        Me.txtContactNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtContactNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContactNo.Location = New System.Drawing.Point(631, 58)
        Me.txtContactNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtContactNo.Name = "txtContactNo"
        Me.txtContactNo.Size = New System.Drawing.Size(249, 26)
        Me.txtContactNo.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtContactNo, "Contact number of the concerned person")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(507, 62)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(97, 20)
        Me.Label15.TabIndex = 79
        Me.Label15.Text = "Contact No."
        '
        'txtNameOfDSC
        '
        Me.txtNameOfDSC.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtNameOfDSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameOfDSC.Location = New System.Drawing.Point(267, 58)
        Me.txtNameOfDSC.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNameOfDSC.Name = "txtNameOfDSC"
        Me.txtNameOfDSC.Size = New System.Drawing.Size(226, 26)
        Me.txtNameOfDSC.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtNameOfDSC, "Name of DSC Holder")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(0, 62)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(168, 20)
        Me.Label16.TabIndex = 77
        Me.Label16.Text = "Name Of DSC Hoder"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(507, 32)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(112, 20)
        Me.Label41.TabIndex = 75
        Me.Label41.Text = "Class of DSC"
        '
        'txtUserID
        '
        Me.txtUserID.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtUserID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserID.Location = New System.Drawing.Point(267, 27)
        Me.txtUserID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(226, 26)
        Me.txtUserID.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtUserID, resources.GetString("txtUserID.ToolTip"))
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(0, 31)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(196, 20)
        Me.Label42.TabIndex = 73
        Me.Label42.Text = "User ID for DSC (NSDL)"
        '
        'picAutoFillAssesseeInfo
        '
        Me.picAutoFillAssesseeInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAutoFillAssesseeInfo.Enabled = False
        Me.picAutoFillAssesseeInfo.Image = My.Resources.Resources.arrow_4_16
        Me.picAutoFillAssesseeInfo.Location = New System.Drawing.Point(378, 51)
        Me.picAutoFillAssesseeInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.picAutoFillAssesseeInfo.Name = "picAutoFillAssesseeInfo"
        Me.picAutoFillAssesseeInfo.Size = New System.Drawing.Size(22, 19)
        Me.picAutoFillAssesseeInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picAutoFillAssesseeInfo.TabIndex = 95
        Me.picAutoFillAssesseeInfo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picAutoFillAssesseeInfo, "Auto fill Assessee Info.")
        '
        'picAutoFillNameFromPAN
        '
        Me.picAutoFillNameFromPAN.BackgroundImage = CType(resources.GetObject("picAutoFillNameFromPAN.BackgroundImage"), System.Drawing.Image)
        Me.picAutoFillNameFromPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAutoFillNameFromPAN.Location = New System.Drawing.Point(110, 22)
        Me.picAutoFillNameFromPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.picAutoFillNameFromPAN.Name = "picAutoFillNameFromPAN"
        Me.picAutoFillNameFromPAN.Size = New System.Drawing.Size(22, 19)
        Me.picAutoFillNameFromPAN.TabIndex = 94
        Me.picAutoFillNameFromPAN.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picAutoFillNameFromPAN, "Auto Fill Name From PAN (Required Internet Connection). To Change Existing Assess" & _
        "ee Name , First click on Modify AssesseeInfo then click this button and then sav" & _
        "e it.")
        Me.picAutoFillNameFromPAN.Visible = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Transparent
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(651, 665)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(244, 30)
        Me.btnExit.TabIndex = 91
        Me.btnExit.Text = "E&xit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Close the Software")
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'grpOption
        '
        Me.grpOption.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpOption.Controls.Add(Me.optDSC)
        Me.grpOption.Controls.Add(Me.optCIT)
        Me.grpOption.Controls.Add(Me.optAuthorize)
        Me.grpOption.Controls.Add(Me.optBank)
        Me.grpOption.Controls.Add(Me.optTDSReturn)
        Me.grpOption.Controls.Add(Me.optGovt)
        Me.grpOption.Controls.Add(Me.optLogin)
        Me.grpOption.Location = New System.Drawing.Point(13, 424)
        Me.grpOption.Margin = New System.Windows.Forms.Padding(4)
        Me.grpOption.Name = "grpOption"
        Me.grpOption.Padding = New System.Windows.Forms.Padding(4)
        Me.grpOption.Size = New System.Drawing.Size(878, 34)
        Me.grpOption.TabIndex = 90
        Me.grpOption.TabStop = False
        '
        'optDSC
        '
        Me.optDSC.BackColor = System.Drawing.Color.Transparent
        Me.optDSC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.optDSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDSC.Location = New System.Drawing.Point(791, 10)
        Me.optDSC.Margin = New System.Windows.Forms.Padding(4)
        Me.optDSC.Name = "optDSC"
        Me.optDSC.Size = New System.Drawing.Size(71, 25)
        Me.optDSC.TabIndex = 57
        Me.optDSC.Text = "DSC"
        Me.ToolTip1.SetToolTip(Me.optDSC, "Details of DSC Registered in TRACES")
        Me.optDSC.UseVisualStyleBackColor = False
        '
        'mskDOB
        '
        Me.mskDOB.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskDOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDOB.Location = New System.Drawing.Point(532, 18)
        Me.mskDOB.Margin = New System.Windows.Forms.Padding(4)
        Me.mskDOB.Mask = "##/##/####"
        Me.mskDOB.Name = "mskDOB"
        Me.mskDOB.Size = New System.Drawing.Size(107, 26)
        Me.mskDOB.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.mskDOB, "Date of Birth / Date of Formation / Date of Incorporation")
        '
        'grpAddress
        '
        Me.grpAddress.BackColor = System.Drawing.Color.Transparent
        Me.grpAddress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpAddress.Controls.Add(Me.btnContact)
        Me.grpAddress.Controls.Add(Me.txtCity)
        Me.grpAddress.Controls.Add(Me.mskPIN)
        Me.grpAddress.Controls.Add(Me.Label89)
        Me.grpAddress.Controls.Add(Me.txtFlat)
        Me.grpAddress.Controls.Add(Me.Label90)
        Me.grpAddress.Controls.Add(Me.txtPremises)
        Me.grpAddress.Controls.Add(Me.Label91)
        Me.grpAddress.Controls.Add(Me.txtRoad)
        Me.grpAddress.Controls.Add(Me.Label92)
        Me.grpAddress.Controls.Add(Me.txtArea)
        Me.grpAddress.Controls.Add(Me.Label93)
        Me.grpAddress.Controls.Add(Me.txtDistrict)
        Me.grpAddress.Controls.Add(Me.Label94)
        Me.grpAddress.Controls.Add(Me.Label95)
        Me.grpAddress.Controls.Add(Me.Label96)
        Me.grpAddress.Controls.Add(Me.cboState)
        Me.grpAddress.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAddress.Location = New System.Drawing.Point(0, 199)
        Me.grpAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.grpAddress.Name = "grpAddress"
        Me.grpAddress.Padding = New System.Windows.Forms.Padding(4)
        Me.grpAddress.Size = New System.Drawing.Size(900, 122)
        Me.grpAddress.TabIndex = 88
        Me.grpAddress.TabStop = False
        '
        'btnContact
        '
        Me.btnContact.BackgroundImage = CType(resources.GetObject("btnContact.BackgroundImage"), System.Drawing.Image)
        Me.btnContact.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnContact.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnContact.Location = New System.Drawing.Point(399, 6)
        Me.btnContact.Margin = New System.Windows.Forms.Padding(4)
        Me.btnContact.Name = "btnContact"
        Me.btnContact.Size = New System.Drawing.Size(28, 26)
        Me.btnContact.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.btnContact, "Show Contact Details")
        Me.btnContact.UseVisualStyleBackColor = True
        '
        'mskPIN
        '
        Me.mskPIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.mskPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPIN.Location = New System.Drawing.Point(140, 91)
        Me.mskPIN.Margin = New System.Windows.Forms.Padding(4)
        Me.mskPIN.Mask = "######"
        Me.mskPIN.Name = "mskPIN"
        Me.mskPIN.Size = New System.Drawing.Size(246, 26)
        Me.mskPIN.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.mskPIN, "Pincode")
        '
        'grpContacts
        '
        Me.grpContacts.BackColor = System.Drawing.Color.Transparent
        Me.grpContacts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpContacts.Controls.Add(Me.txtPhone1)
        Me.grpContacts.Controls.Add(Me.Label97)
        Me.grpContacts.Controls.Add(Me.txtSTD1)
        Me.grpContacts.Controls.Add(Me.Label98)
        Me.grpContacts.Controls.Add(Me.txtSTD2)
        Me.grpContacts.Controls.Add(Me.txtPhone2)
        Me.grpContacts.Controls.Add(Me.Label99)
        Me.grpContacts.Controls.Add(Me.txtMobile1)
        Me.grpContacts.Controls.Add(Me.txtMobile2)
        Me.grpContacts.Controls.Add(Me.Label101)
        Me.grpContacts.Controls.Add(Me.txtEmail1)
        Me.grpContacts.Controls.Add(Me.txtEmail2)
        Me.grpContacts.Controls.Add(Me.Label102)
        Me.grpContacts.Controls.Add(Me.Label105)
        Me.grpContacts.Controls.Add(Me.txtFAXNo)
        Me.grpContacts.Controls.Add(Me.btnAddress)
        Me.grpContacts.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.grpContacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpContacts.Location = New System.Drawing.Point(0, 194)
        Me.grpContacts.Margin = New System.Windows.Forms.Padding(4)
        Me.grpContacts.Name = "grpContacts"
        Me.grpContacts.Padding = New System.Windows.Forms.Padding(4)
        Me.grpContacts.Size = New System.Drawing.Size(900, 129)
        Me.grpContacts.TabIndex = 89
        Me.grpContacts.TabStop = False
        '
        'btnAddress
        '
        Me.btnAddress.BackgroundImage = CType(resources.GetObject("btnAddress.BackgroundImage"), System.Drawing.Image)
        Me.btnAddress.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAddress.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAddress.Location = New System.Drawing.Point(397, 12)
        Me.btnAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAddress.Name = "btnAddress"
        Me.btnAddress.Size = New System.Drawing.Size(28, 26)
        Me.btnAddress.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.btnAddress, "Show Address Details")
        Me.btnAddress.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 300
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 200
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Assessee Index"
        Me.ToolTip1.UseAnimation = False
        Me.ToolTip1.UseFading = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'timRotateText
        '
        Me.timRotateText.Interval = 200
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "MSG.bmp")
        '
        'TimerAutoUpdate
        '
        Me.TimerAutoUpdate.Interval = 30000
        '
        'PANVerifyForSelectedAssesseeSingleToolStripMenuItem
        '
        Me.PANVerifyForSelectedAssesseeSingleToolStripMenuItem.Name = "PANVerifyForSelectedAssesseeSingleToolStripMenuItem"
        Me.PANVerifyForSelectedAssesseeSingleToolStripMenuItem.Size = New System.Drawing.Size(425, 24)
        Me.PANVerifyForSelectedAssesseeSingleToolStripMenuItem.Text = "PAN Verify For Selected Assessee (Single)"
        '
        'frmAssesseeIndex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        ' Off: the list is always a maximized MDI child (Load), which ignores AutoSize on Windows;
        ' under Mono an AutoSize MDI child and the MDI window manager resize each other forever.
        Me.AutoSize = False
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1924, 895)
        Me.Controls.Add(Me.grpNormal)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.grpComputation)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.grpSearch)
        Me.Controls.Add(Me.grpCtl)
        Me.Controls.Add(Me.grpIndex)
        Me.Controls.Add(Me.grpToolbar)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpAlt)
        Me.Controls.Add(Me.grpThemes)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmAssesseeIndex"
        Me.Text = "Assessee Index"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pnlHighlight.ResumeLayout(False)
        Me.pnlHighlight.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picTPITCalc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBSSMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSignerDigital, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNotifier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPayroll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picXBRL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIncomeTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAddDeductorFromTextConsolidateFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.grpLogin.ResumeLayout(False)
        Me.grpLogin.PerformLayout()
        Me.grpAuthorizePerson.ResumeLayout(False)
        Me.grpAuthorizePerson.PerformLayout()
        CType(Me.picGTalk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.piCTwiter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFaceBook, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpComputation.ResumeLayout(False)
        Me.grpComputation.PerformLayout()
        CType(Me.picBG5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBank_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpThemes.ResumeLayout(False)
        Me.grpThemes.PerformLayout()
        CType(Me.picBG6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAlt.ResumeLayout(False)
        Me.grpAlt.PerformLayout()
        Me.grpGovt.ResumeLayout(False)
        Me.grpGovt.PerformLayout()
        Me.grpNormal.ResumeLayout(False)
        Me.grpNormal.PerformLayout()
        Me.grpSearch.ResumeLayout(False)
        Me.grpSearch.PerformLayout()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.grpBank.ResumeLayout(False)
        Me.grpCtl.ResumeLayout(False)
        Me.grpCtl.PerformLayout()
        Me.grpIndex.ResumeLayout(False)
        Me.grpIndex.PerformLayout()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.grpCIT.ResumeLayout(False)
        Me.grpCIT.PerformLayout()
        Me.grpReturnStatus.ResumeLayout(False)
        Me.grpReturnStatus.PerformLayout()
        Me.grpToolbar.ResumeLayout(False)
        Me.grpToolbar.PerformLayout()
        CType(Me.PicRestoreBk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMasterMouseOver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWinCalc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDeleteMouseOver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWinCalcMouseOver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTPCalc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTPCalcMouseOver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelpMouseOver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLiveUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLiveUpdateMouseOver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAutoBAckup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAutoBackupMouseover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAbout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAboutMouseOver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSettingMouseOver.ResumeLayout(False)
        CType(Me.picSettingMouseOver, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        Me.grpDSC.ResumeLayout(False)
        Me.grpDSC.PerformLayout()
        CType(Me.picAutoFillAssesseeInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAutoFillNameFromPAN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOption.ResumeLayout(False)
        Me.grpAddress.ResumeLayout(False)
        Me.grpAddress.PerformLayout()
        Me.grpContacts.ResumeLayout(False)
        Me.grpContacts.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
