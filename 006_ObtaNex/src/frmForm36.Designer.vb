<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm36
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm36))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblAY = New System.Windows.Forms.Label()
        Me.btnNotes = New System.Windows.Forms.Button()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.lblAY123 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtVerDayOf = New System.Windows.Forms.TextBox()
        Me.txtVerToday = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtVarName = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtGroundsAppeal = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtAppeal = New System.Windows.Forms.TextBox()
        Me.txtRespondantAddress = New System.Windows.Forms.TextBox()
        Me.txtAppellantAdd = New System.Windows.Forms.TextBox()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtChiefComitioner = New System.Windows.Forms.TextBox()
        Me.txtDeputyDirector = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDeputyComitioner = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtSectionOfIncomeTsax = New System.Windows.Forms.TextBox()
        Me.txtAssessingOfficer = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtComputedTotIncome = New System.Windows.Forms.TextBox()
        Me.txtTotalIncome = New System.Windows.Forms.TextBox()
        Me.mskAY = New System.Windows.Forms.MaskedTextBox()
        Me.txtAppealedPassed = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRespodant2 = New System.Windows.Forms.TextBox()
        Me.txtRespodant1 = New System.Windows.Forms.TextBox()
        Me.txtAppellant2 = New System.Windows.Forms.TextBox()
        Me.txtAppellant1 = New System.Windows.Forms.TextBox()
        Me.mskYear = New System.Windows.Forms.MaskedTextBox()
        Me.txtDay = New System.Windows.Forms.TextBox()
        Me.txtAppealNo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTribunal = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grpNotes = New System.Windows.Forms.GroupBox()
        Me.btnCloseNotes = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.grpNotes.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblAY)
        Me.Panel1.Controls.Add(Me.btnNotes)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.lblAY123)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(992, 66)
        Me.Panel1.TabIndex = 103
        '
        'lblAY
        '
        Me.lblAY.AutoSize = True
        Me.lblAY.BackColor = System.Drawing.Color.Transparent
        Me.lblAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAY.Location = New System.Drawing.Point(113, 3)
        Me.lblAY.Name = "lblAY"
        Me.lblAY.Size = New System.Drawing.Size(77, 16)
        Me.lblAY.TabIndex = 654
        Me.lblAY.Text = "2014-2015"
        '
        'btnNotes
        '
        Me.btnNotes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNotes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNotes.Location = New System.Drawing.Point(4, 32)
        Me.btnNotes.Name = "btnNotes"
        Me.btnNotes.Size = New System.Drawing.Size(64, 26)
        Me.btnNotes.TabIndex = 0
        Me.btnNotes.Text = "Notes :"
        Me.btnNotes.UseVisualStyleBackColor = True
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(309, 1)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 123
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.txtTop)
        Me.GroupBox4.Controls.Add(Me.txtLeft)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(102, 27)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(184, 37)
        Me.GroupBox4.TabIndex = 122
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(98, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Top"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Left"
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(686, 1)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(58, 25)
        Me.btnPrint.TabIndex = 115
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
        Me.btnClose.Location = New System.Drawing.Point(745, 1)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(63, 25)
        Me.btnClose.TabIndex = 116
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(375, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 16)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "[See rule 47(1)]"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(358, -1)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(114, 22)
        Me.Label106.TabIndex = 110
        Me.Label106.Text = "Form No. 36"
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(613, 1)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 25)
        Me.btnPreview.TabIndex = 114
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'lblAY123
        '
        Me.lblAY123.AutoSize = True
        Me.lblAY123.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAY123.Location = New System.Drawing.Point(1, 4)
        Me.lblAY123.Name = "lblAY123"
        Me.lblAY123.Size = New System.Drawing.Size(99, 15)
        Me.lblAY123.TabIndex = 99
        Me.lblAY123.Text = "Assessment &Year"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(292, 43)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(265, 15)
        Me.Label45.TabIndex = 112
        Me.Label45.Text = "Form of appeal to the Appellate Tribunal"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(549, 1)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 25)
        Me.btnSave.TabIndex = 113
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.AutoSize = True
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain.Controls.Add(Me.Label18)
        Me.pnlMain.Controls.Add(Me.cboState)
        Me.pnlMain.Controls.Add(Me.Label35)
        Me.pnlMain.Controls.Add(Me.txtVerDayOf)
        Me.pnlMain.Controls.Add(Me.txtVerToday)
        Me.pnlMain.Controls.Add(Me.Label33)
        Me.pnlMain.Controls.Add(Me.txtVarName)
        Me.pnlMain.Controls.Add(Me.Label32)
        Me.pnlMain.Controls.Add(Me.Label31)
        Me.pnlMain.Controls.Add(Me.Label30)
        Me.pnlMain.Controls.Add(Me.Label29)
        Me.pnlMain.Controls.Add(Me.Label28)
        Me.pnlMain.Controls.Add(Me.Label27)
        Me.pnlMain.Controls.Add(Me.Label26)
        Me.pnlMain.Controls.Add(Me.txtGroundsAppeal)
        Me.pnlMain.Controls.Add(Me.Label25)
        Me.pnlMain.Controls.Add(Me.txtAppeal)
        Me.pnlMain.Controls.Add(Me.txtRespondantAddress)
        Me.pnlMain.Controls.Add(Me.txtAppellantAdd)
        Me.pnlMain.Controls.Add(Me.txtDate)
        Me.pnlMain.Controls.Add(Me.Label24)
        Me.pnlMain.Controls.Add(Me.Label23)
        Me.pnlMain.Controls.Add(Me.Label22)
        Me.pnlMain.Controls.Add(Me.Label21)
        Me.pnlMain.Controls.Add(Me.txtChiefComitioner)
        Me.pnlMain.Controls.Add(Me.txtDeputyDirector)
        Me.pnlMain.Controls.Add(Me.Label20)
        Me.pnlMain.Controls.Add(Me.Label19)
        Me.pnlMain.Controls.Add(Me.txtDeputyComitioner)
        Me.pnlMain.Controls.Add(Me.Label17)
        Me.pnlMain.Controls.Add(Me.txtSectionOfIncomeTsax)
        Me.pnlMain.Controls.Add(Me.txtAssessingOfficer)
        Me.pnlMain.Controls.Add(Me.Label16)
        Me.pnlMain.Controls.Add(Me.Label15)
        Me.pnlMain.Controls.Add(Me.txtComputedTotIncome)
        Me.pnlMain.Controls.Add(Me.txtTotalIncome)
        Me.pnlMain.Controls.Add(Me.mskAY)
        Me.pnlMain.Controls.Add(Me.txtAppealedPassed)
        Me.pnlMain.Controls.Add(Me.Label14)
        Me.pnlMain.Controls.Add(Me.Label13)
        Me.pnlMain.Controls.Add(Me.Label12)
        Me.pnlMain.Controls.Add(Me.Label11)
        Me.pnlMain.Controls.Add(Me.Label10)
        Me.pnlMain.Controls.Add(Me.Label9)
        Me.pnlMain.Controls.Add(Me.Label6)
        Me.pnlMain.Controls.Add(Me.txtRespodant2)
        Me.pnlMain.Controls.Add(Me.txtRespodant1)
        Me.pnlMain.Controls.Add(Me.txtAppellant2)
        Me.pnlMain.Controls.Add(Me.txtAppellant1)
        Me.pnlMain.Controls.Add(Me.mskYear)
        Me.pnlMain.Controls.Add(Me.txtDay)
        Me.pnlMain.Controls.Add(Me.txtAppealNo)
        Me.pnlMain.Controls.Add(Me.Label5)
        Me.pnlMain.Controls.Add(Me.txtTribunal)
        Me.pnlMain.Controls.Add(Me.Label4)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMain.Location = New System.Drawing.Point(0, 66)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(992, 647)
        Me.pnlMain.TabIndex = 104
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Location = New System.Drawing.Point(-2, 115)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(902, 1)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "Label18"
        '
        'cboState
        '
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.FormattingEnabled = True
        Me.cboState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS", "ANDHRA PRADESH", "ARUNACHAL PRADESH", "ASSAM", "BIHAR", "CHANDIGARH", "CHHATTISGARH", "DADRA AND NAGAR HAVELI", "DAMAN AND DIU", "DELHI", "GOA", "GUJARAT", "HARYANA", "HIMACHAL PRADESH", "JAMMU AND KASHMIR", "JHARKHAND", "KARNATAKA", "KERALA", "LADAKH", "LAKHSWADEEP", "MADHYA PRADESH", "MAHARASHTRA", "MANIPUR", "MEGHALAYA", "MIZORAM", "NAGALAND", "ORISSA", "OTHERS", "PONDICHERRY", "PUNJAB", "RAJASTHAN", "SIKKIM", "TAMILNADU", "TELANGANA", "TRIPURA", "UTTAR PRADESH", "UTTARAKHAND", "WEST BENGAL"})
        Me.cboState.Location = New System.Drawing.Point(510, 135)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(371, 23)
        Me.cboState.TabIndex = 56
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(709, 832)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(51, 16)
        Me.Label35.TabIndex = 55
        Me.Label35.Text = "Signed"
        '
        'txtVerDayOf
        '
        Me.txtVerDayOf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerDayOf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerDayOf.Location = New System.Drawing.Point(254, 794)
        Me.txtVerDayOf.Name = "txtVerDayOf"
        Me.txtVerDayOf.Size = New System.Drawing.Size(170, 21)
        Me.txtVerDayOf.TabIndex = 54
        '
        'txtVerToday
        '
        Me.txtVerToday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerToday.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerToday.Location = New System.Drawing.Point(151, 794)
        Me.txtVerToday.Name = "txtVerToday"
        Me.txtVerToday.Size = New System.Drawing.Size(51, 21)
        Me.txtVerToday.TabIndex = 52
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(33, 796)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(215, 16)
        Me.Label33.TabIndex = 51
        Me.Label33.Text = "Verified today the                      day of"
        '
        'txtVarName
        '
        Me.txtVarName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVarName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVarName.Location = New System.Drawing.Point(50, 763)
        Me.txtVarName.Name = "txtVarName"
        Me.txtVarName.Size = New System.Drawing.Size(374, 21)
        Me.txtVarName.TabIndex = 50
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(378, 741)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(88, 18)
        Me.Label32.TabIndex = 49
        Me.Label32.Text = "Verification"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(33, 763)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(11, 16)
        Me.Label31.TabIndex = 48
        Me.Label31.Text = "I"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(426, 765)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(458, 32)
        Me.Label30.TabIndex = 47
        Me.Label30.Text = ",the appellant, do hereby declare that what is stated above is true to the best " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of my information and belief."
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(699, 719)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(73, 16)
        Me.Label29.TabIndex = 46
        Me.Label29.Text = "(Appellant)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(709, 702)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(51, 16)
        Me.Label28.TabIndex = 45
        Me.Label28.Text = "Signed"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(33, 716)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(206, 16)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "(Authorised representative, if any)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(98, 701)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(51, 16)
        Me.Label26.TabIndex = 43
        Me.Label26.Text = "Signed"
        '
        'txtGroundsAppeal
        '
        Me.txtGroundsAppeal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGroundsAppeal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroundsAppeal.Location = New System.Drawing.Point(36, 622)
        Me.txtGroundsAppeal.Multiline = True
        Me.txtGroundsAppeal.Name = "txtGroundsAppeal"
        Me.txtGroundsAppeal.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGroundsAppeal.Size = New System.Drawing.Size(845, 56)
        Me.txtGroundsAppeal.TabIndex = 42
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(349, 605)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(142, 15)
        Me.Label25.TabIndex = 41
        Me.Label25.Text = "GROUNDS OF APPEAL"
        '
        'txtAppeal
        '
        Me.txtAppeal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppeal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppeal.Location = New System.Drawing.Point(509, 564)
        Me.txtAppeal.Multiline = True
        Me.txtAppeal.Name = "txtAppeal"
        Me.txtAppeal.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAppeal.Size = New System.Drawing.Size(372, 30)
        Me.txtAppeal.TabIndex = 40
        '
        'txtRespondantAddress
        '
        Me.txtRespondantAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespondantAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespondantAddress.Location = New System.Drawing.Point(509, 533)
        Me.txtRespondantAddress.Multiline = True
        Me.txtRespondantAddress.Name = "txtRespondantAddress"
        Me.txtRespondantAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRespondantAddress.Size = New System.Drawing.Size(372, 30)
        Me.txtRespondantAddress.TabIndex = 39
        '
        'txtAppellantAdd
        '
        Me.txtAppellantAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppellantAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppellantAdd.Location = New System.Drawing.Point(509, 502)
        Me.txtAppellantAdd.Multiline = True
        Me.txtAppellantAdd.Name = "txtAppellantAdd"
        Me.txtAppellantAdd.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAppellantAdd.Size = New System.Drawing.Size(372, 30)
        Me.txtAppellantAdd.TabIndex = 38
        '
        'txtDate
        '
        Me.txtDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Location = New System.Drawing.Point(509, 480)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(122, 21)
        Me.txtDate.TabIndex = 37
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(33, 564)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(183, 16)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "12. ‡ Relief claimed in appeal"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(33, 533)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(357, 16)
        Me.Label23.TabIndex = 35
        Me.Label23.Text = "11. Address to which notices may be sent to the respondent"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(33, 498)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(345, 16)
        Me.Label22.TabIndex = 34
        Me.Label22.Text = "10. Address to which notices may be sent to the appellant"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(33, 480)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(336, 16)
        Me.Label21.TabIndex = 33
        Me.Label21.Text = "9. Date of communication of the order appealed against"
        '
        'txtChiefComitioner
        '
        Me.txtChiefComitioner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChiefComitioner.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChiefComitioner.Location = New System.Drawing.Point(509, 431)
        Me.txtChiefComitioner.Multiline = True
        Me.txtChiefComitioner.Name = "txtChiefComitioner"
        Me.txtChiefComitioner.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtChiefComitioner.Size = New System.Drawing.Size(372, 48)
        Me.txtChiefComitioner.TabIndex = 32
        '
        'txtDeputyDirector
        '
        Me.txtDeputyDirector.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeputyDirector.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeputyDirector.Location = New System.Drawing.Point(509, 380)
        Me.txtDeputyDirector.Multiline = True
        Me.txtDeputyDirector.Name = "txtDeputyDirector"
        Me.txtDeputyDirector.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDeputyDirector.Size = New System.Drawing.Size(372, 48)
        Me.txtDeputyDirector.TabIndex = 31
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(33, 380)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(430, 48)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = resources.GetString("Label20.Text")
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(33, 431)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(376, 48)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "8. ** The Chief Commissioner or Director General or Director or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         Commissioner, passing the order under sectio" & _
    "n " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "         154(2)/250/263/271/271A/272A"
        '
        'txtDeputyComitioner
        '
        Me.txtDeputyComitioner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeputyComitioner.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeputyComitioner.Location = New System.Drawing.Point(510, 329)
        Me.txtDeputyComitioner.Multiline = True
        Me.txtDeputyComitioner.Name = "txtDeputyComitioner"
        Me.txtDeputyComitioner.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDeputyComitioner.Size = New System.Drawing.Size(372, 48)
        Me.txtDeputyComitioner.TabIndex = 28
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(33, 329)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(408, 48)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "6. The Deputy Commissioner (Appeals) in respect of orders passed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     before the 1st day of Oct" & _
    "ober, 1998/Commissioner (Appeals)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     passing the order under section 154/250/271/271A/272A"
        '
        'txtSectionOfIncomeTsax
        '
        Me.txtSectionOfIncomeTsax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSectionOfIncomeTsax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSectionOfIncomeTsax.Location = New System.Drawing.Point(510, 294)
        Me.txtSectionOfIncomeTsax.Name = "txtSectionOfIncomeTsax"
        Me.txtSectionOfIncomeTsax.Size = New System.Drawing.Size(372, 21)
        Me.txtSectionOfIncomeTsax.TabIndex = 25
        '
        'txtAssessingOfficer
        '
        Me.txtAssessingOfficer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAssessingOfficer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssessingOfficer.Location = New System.Drawing.Point(510, 272)
        Me.txtAssessingOfficer.Name = "txtAssessingOfficer"
        Me.txtAssessingOfficer.Size = New System.Drawing.Size(372, 21)
        Me.txtAssessingOfficer.TabIndex = 24
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(33, 294)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(404, 32)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "5. ** Section of the Income-tax Act, 1961, under which the Assessing " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    Officer passed the order"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(33, 272)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(319, 16)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "4. ** The Assessing Officer passing the original order"
        '
        'txtComputedTotIncome
        '
        Me.txtComputedTotIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComputedTotIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComputedTotIncome.Location = New System.Drawing.Point(510, 236)
        Me.txtComputedTotIncome.Name = "txtComputedTotIncome"
        Me.txtComputedTotIncome.Size = New System.Drawing.Size(138, 21)
        Me.txtComputedTotIncome.TabIndex = 21
        Me.txtComputedTotIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalIncome
        '
        Me.txtTotalIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalIncome.Location = New System.Drawing.Point(510, 203)
        Me.txtTotalIncome.Name = "txtTotalIncome"
        Me.txtTotalIncome.Size = New System.Drawing.Size(138, 21)
        Me.txtTotalIncome.TabIndex = 20
        Me.txtTotalIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'mskAY
        '
        Me.mskAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAY.Location = New System.Drawing.Point(510, 181)
        Me.mskAY.Mask = "####-####"
        Me.mskAY.Name = "mskAY"
        Me.mskAY.Size = New System.Drawing.Size(138, 21)
        Me.mskAY.TabIndex = 19
        '
        'txtAppealedPassed
        '
        Me.txtAppealedPassed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppealedPassed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppealedPassed.Location = New System.Drawing.Point(510, 159)
        Me.txtAppealedPassed.Name = "txtAppealedPassed"
        Me.txtAppealedPassed.Size = New System.Drawing.Size(372, 21)
        Me.txtAppealedPassed.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(33, 236)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(381, 32)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "3(b). Total income as computed by the Assessing Officer for the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "          assessment year refer" & _
    "red to in item 3"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(33, 203)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(392, 32)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "3(a). Total income declared by the assessee for the assessment " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "          year referred to in i" & _
    "tem 3"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(33, 181)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(405, 16)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "3. Assessment year in connection with which the appeal is preferred"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(33, 159)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(380, 16)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "2. Section under which the order appealed against was passed"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(33, 135)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(290, 16)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "1. The State in which the assessment was made"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(457, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "RESPONDENT"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "APPELLANT"
        '
        'txtRespodant2
        '
        Me.txtRespodant2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespodant2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespodant2.Location = New System.Drawing.Point(551, 84)
        Me.txtRespodant2.Name = "txtRespodant2"
        Me.txtRespodant2.Size = New System.Drawing.Size(330, 21)
        Me.txtRespodant2.TabIndex = 9
        '
        'txtRespodant1
        '
        Me.txtRespodant1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRespodant1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespodant1.Location = New System.Drawing.Point(551, 62)
        Me.txtRespodant1.Name = "txtRespodant1"
        Me.txtRespodant1.Size = New System.Drawing.Size(330, 21)
        Me.txtRespodant1.TabIndex = 8
        '
        'txtAppellant2
        '
        Me.txtAppellant2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppellant2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppellant2.Location = New System.Drawing.Point(90, 84)
        Me.txtAppellant2.Name = "txtAppellant2"
        Me.txtAppellant2.Size = New System.Drawing.Size(351, 21)
        Me.txtAppellant2.TabIndex = 7
        '
        'txtAppellant1
        '
        Me.txtAppellant1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppellant1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppellant1.Location = New System.Drawing.Point(90, 62)
        Me.txtAppellant1.Name = "txtAppellant1"
        Me.txtAppellant1.Size = New System.Drawing.Size(351, 21)
        Me.txtAppellant1.TabIndex = 6
        '
        'mskYear
        '
        Me.mskYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskYear.Location = New System.Drawing.Point(646, 28)
        Me.mskYear.Mask = "####-####"
        Me.mskYear.Name = "mskYear"
        Me.mskYear.Size = New System.Drawing.Size(91, 21)
        Me.mskYear.TabIndex = 5
        '
        'txtDay
        '
        Me.txtDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDay.Location = New System.Drawing.Point(424, 29)
        Me.txtDay.Name = "txtDay"
        Me.txtDay.Size = New System.Drawing.Size(169, 21)
        Me.txtDay.TabIndex = 4
        '
        'txtAppealNo
        '
        Me.txtAppealNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppealNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppealNo.Location = New System.Drawing.Point(259, 29)
        Me.txtAppealNo.Name = "txtAppealNo"
        Me.txtAppealNo.Size = New System.Drawing.Size(133, 21)
        Me.txtAppealNo.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(163, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(477, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "* Appeal No.                                                     Of                                                                Year"
        '
        'txtTribunal
        '
        Me.txtTribunal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTribunal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTribunal.Location = New System.Drawing.Point(259, 6)
        Me.txtTribunal.Name = "txtTribunal"
        Me.txtTribunal.Size = New System.Drawing.Size(623, 21)
        Me.txtTribunal.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(33, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(220, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "In the Income-tax Appellate Tribunal"
        '
        'grpNotes
        '
        Me.grpNotes.BackColor = System.Drawing.Color.Transparent
        Me.grpNotes.Controls.Add(Me.btnCloseNotes)
        Me.grpNotes.Controls.Add(Me.Label7)
        Me.grpNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNotes.Location = New System.Drawing.Point(12, 83)
        Me.grpNotes.Name = "grpNotes"
        Me.grpNotes.Size = New System.Drawing.Size(873, 318)
        Me.grpNotes.TabIndex = 57
        Me.grpNotes.TabStop = False
        Me.grpNotes.Text = "Notes"
        '
        'btnCloseNotes
        '
        Me.btnCloseNotes.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseNotes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseNotes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseNotes.Image = CType(resources.GetObject("btnCloseNotes.Image"), System.Drawing.Image)
        Me.btnCloseNotes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCloseNotes.Location = New System.Drawing.Point(815, 10)
        Me.btnCloseNotes.Name = "btnCloseNotes"
        Me.btnCloseNotes.Size = New System.Drawing.Size(63, 25)
        Me.btnCloseNotes.TabIndex = 117
        Me.btnCloseNotes.Text = "&Close"
        Me.btnCloseNotes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCloseNotes.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(834, 496)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'frmForm36
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = False
        Me.ClientSize = New System.Drawing.Size(992, 713)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpNotes)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmForm36"
        Me.Text = resources.GetString("$this.Text")
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.grpNotes.ResumeLayout(False)
        Me.grpNotes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents lblAY123 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSectionOfIncomeTsax As System.Windows.Forms.TextBox
    Friend WithEvents txtAssessingOfficer As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtComputedTotIncome As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalIncome As System.Windows.Forms.TextBox
    Friend WithEvents mskAY As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtAppealedPassed As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtRespodant2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRespodant1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAppellant2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAppellant1 As System.Windows.Forms.TextBox
    Friend WithEvents mskYear As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDay As System.Windows.Forms.TextBox
    Friend WithEvents txtAppealNo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTribunal As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDeputyComitioner As System.Windows.Forms.TextBox
    Friend WithEvents txtAppeal As System.Windows.Forms.TextBox
    Friend WithEvents txtRespondantAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtAppellantAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtChiefComitioner As System.Windows.Forms.TextBox
    Friend WithEvents txtDeputyDirector As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtVerToday As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtVarName As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtGroundsAppeal As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnNotes As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtVerDayOf As System.Windows.Forms.TextBox
    Friend WithEvents grpNotes As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCloseNotes As System.Windows.Forms.Button
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblAY As System.Windows.Forms.Label
End Class
