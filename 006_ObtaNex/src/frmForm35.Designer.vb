<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm35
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm35))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.mskYear = New System.Windows.Forms.MaskedTextBox()
        Me.txtDesignation = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtNo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAppealCity = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.cboAssessmentYear = New System.Windows.Forms.ComboBox()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtMailingAddr2 = New System.Windows.Forms.TextBox()
        Me.txtMailingAddr1 = New System.Windows.Forms.TextBox()
        Me.txtOfficeName = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtSectionPending = New System.Windows.Forms.TextBox()
        Me.txtAssessingOfficerPending = New System.Windows.Forms.TextBox()
        Me.mskPendingAY = New System.Windows.Forms.MaskedTextBox()
        Me.txtCommissionerPending = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtReliefClaimed = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtAdvTaxPayable = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtReturnDetails = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtAppealSection = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtIntimationDate = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtDemandNoticeDate = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtTDSDate = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtOrderDetails = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtAssessingOfficer = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.mskAppealAY = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtAddr2 = New System.Windows.Forms.TextBox()
        Me.txtAddr1 = New System.Windows.Forms.TextBox()
        Me.txtOffName = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtVerificationDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txtVerificationPlace = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.txtVerificationStatus = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtVerificationName = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtGroundsOfAppeal = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.mskYear)
        Me.Panel1.Controls.Add(Me.txtDesignation)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.txtNo)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtAppealCity)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Controls.Add(Me.cboAssessmentYear)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(880, 96)
        Me.Panel1.TabIndex = 100
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 15)
        Me.Label6.TabIndex = 530
        Me.Label6.Text = "Assessment &Year"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtTop)
        Me.GroupBox2.Controls.Add(Me.txtLeft)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label88)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(697, 29)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(170, 41)
        Me.GroupBox2.TabIndex = 529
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(84, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 15)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Top"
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
        Me.btnClose.Location = New System.Drawing.Point(683, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(64, 25)
        Me.btnClose.TabIndex = 528
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(613, 2)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(64, 25)
        Me.btnPrint.TabIndex = 527
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'mskYear
        '
        Me.mskYear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskYear.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskYear.Location = New System.Drawing.Point(386, 69)
        Me.mskYear.Mask = "####-####"
        Me.mskYear.Name = "mskYear"
        Me.mskYear.Size = New System.Drawing.Size(85, 21)
        Me.mskYear.TabIndex = 10
        '
        'txtDesignation
        '
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesignation.Location = New System.Drawing.Point(200, 70)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(151, 21)
        Me.txtDesignation.TabIndex = 9
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(468, 2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 25)
        Me.btnSave.TabIndex = 525
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'txtNo
        '
        Me.txtNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNo.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo.Location = New System.Drawing.Point(32, 70)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(140, 21)
        Me.txtNo.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(353, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 15)
        Me.Label10.TabIndex = 396
        Me.Label10.Text = "year"
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(533, 2)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(75, 25)
        Me.btnPreview.TabIndex = 526
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(178, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 15)
        Me.Label9.TabIndex = 395
        Me.Label9.Text = "of"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 15)
        Me.Label4.TabIndex = 394
        Me.Label4.Text = "*No."
        '
        'txtAppealCity
        '
        Me.txtAppealCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppealCity.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppealCity.Location = New System.Drawing.Point(571, 37)
        Me.txtAppealCity.Name = "txtAppealCity"
        Me.txtAppealCity.Size = New System.Drawing.Size(120, 21)
        Me.txtAppealCity.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 15)
        Me.Label2.TabIndex = 392
        Me.Label2.Text = "Designation of the Commissioner (Appeals)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(278, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(298, 15)
        Me.Label1.TabIndex = 391
        Me.Label1.Text = "Appeal to the Commissioner of Income - tax (Appeals) "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(356, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 15)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "[See rule 45]"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(329, 3)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(133, 22)
        Me.Label106.TabIndex = 110
        Me.Label106.Text = "FORM NO. 35"
        '
        'cboAssessmentYear
        '
        Me.cboAssessmentYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssessmentYear.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAssessmentYear.FormattingEnabled = True
        Me.cboAssessmentYear.Items.AddRange(New Object() {"2016-2017", "2015-2016", "2014-2015", "2013-2014", "2012-2013", "2011-2012", "2010-2011", "2009-2010", "2008-2009", "2007-2008", "2006-2007"})
        Me.cboAssessmentYear.Location = New System.Drawing.Point(103, 2)
        Me.cboAssessmentYear.Name = "cboAssessmentYear"
        Me.cboAssessmentYear.Size = New System.Drawing.Size(173, 23)
        Me.cboAssessmentYear.TabIndex = 0
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssesseeNo.Location = New System.Drawing.Point(517, 69)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(35, 15)
        Me.lblAssesseeNo.TabIndex = 99
        Me.lblAssesseeNo.Text = "ANO"
        Me.lblAssesseeNo.Visible = False
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.GroupBox11)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 96)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(880, 645)
        Me.Panel2.TabIndex = 101
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label83)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.txtMailingAddr2)
        Me.GroupBox1.Controls.Add(Me.txtMailingAddr1)
        Me.GroupBox1.Controls.Add(Me.txtOfficeName)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.txtSectionPending)
        Me.GroupBox1.Controls.Add(Me.txtAssessingOfficerPending)
        Me.GroupBox1.Controls.Add(Me.mskPendingAY)
        Me.GroupBox1.Controls.Add(Me.txtCommissionerPending)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtReliefClaimed)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.txtAdvTaxPayable)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtReturnDetails)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.txtAppealSection)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtIntimationDate)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtDemandNoticeDate)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtTDSDate)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtOrderDetails)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtAssessingOfficer)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.mskAppealAY)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtPAN)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtAddr2)
        Me.GroupBox1.Controls.Add(Me.txtAddr1)
        Me.GroupBox1.Controls.Add(Me.txtOffName)
        Me.GroupBox1.Controls.Add(Me.txtName)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(841, 892)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.SystemColors.Control
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(629, 867)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(200, 2)
        Me.Label83.TabIndex = 524
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(675, 872)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 15)
        Me.Label25.TabIndex = 471
        Me.Label25.Text = "   Signed  (Appellant)"
        '
        'txtMailingAddr2
        '
        Me.txtMailingAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMailingAddr2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMailingAddr2.Location = New System.Drawing.Point(423, 802)
        Me.txtMailingAddr2.Name = "txtMailingAddr2"
        Me.txtMailingAddr2.Size = New System.Drawing.Size(402, 21)
        Me.txtMailingAddr2.TabIndex = 21
        '
        'txtMailingAddr1
        '
        Me.txtMailingAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMailingAddr1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMailingAddr1.Location = New System.Drawing.Point(423, 780)
        Me.txtMailingAddr1.Name = "txtMailingAddr1"
        Me.txtMailingAddr1.Size = New System.Drawing.Size(402, 21)
        Me.txtMailingAddr1.TabIndex = 20
        '
        'txtOfficeName
        '
        Me.txtOfficeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOfficeName.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOfficeName.Location = New System.Drawing.Point(423, 758)
        Me.txtOfficeName.Name = "txtOfficeName"
        Me.txtOfficeName.Size = New System.Drawing.Size(402, 21)
        Me.txtOfficeName.TabIndex = 19
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(15, 758)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(300, 15)
        Me.Label24.TabIndex = 467
        Me.Label24.Text = "Address to which notices may be sent to the appellant."
        '
        'txtSectionPending
        '
        Me.txtSectionPending.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSectionPending.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSectionPending.Location = New System.Drawing.Point(423, 710)
        Me.txtSectionPending.Name = "txtSectionPending"
        Me.txtSectionPending.Size = New System.Drawing.Size(402, 21)
        Me.txtSectionPending.TabIndex = 18
        '
        'txtAssessingOfficerPending
        '
        Me.txtAssessingOfficerPending.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAssessingOfficerPending.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssessingOfficerPending.Location = New System.Drawing.Point(423, 688)
        Me.txtAssessingOfficerPending.Name = "txtAssessingOfficerPending"
        Me.txtAssessingOfficerPending.Size = New System.Drawing.Size(402, 21)
        Me.txtAssessingOfficerPending.TabIndex = 17
        '
        'mskPendingAY
        '
        Me.mskPendingAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskPendingAY.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskPendingAY.Location = New System.Drawing.Point(423, 665)
        Me.mskPendingAY.Mask = "####-####"
        Me.mskPendingAY.Name = "mskPendingAY"
        Me.mskPendingAY.Size = New System.Drawing.Size(402, 21)
        Me.mskPendingAY.TabIndex = 16
        '
        'txtCommissionerPending
        '
        Me.txtCommissionerPending.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCommissionerPending.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCommissionerPending.Location = New System.Drawing.Point(423, 641)
        Me.txtCommissionerPending.Name = "txtCommissionerPending"
        Me.txtCommissionerPending.Size = New System.Drawing.Size(402, 21)
        Me.txtCommissionerPending.TabIndex = 15
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(15, 599)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(384, 154)
        Me.Label23.TabIndex = 462
        Me.Label23.Text = resources.GetString("Label23.Text")
        '
        'txtReliefClaimed
        '
        Me.txtReliefClaimed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReliefClaimed.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReliefClaimed.Location = New System.Drawing.Point(423, 563)
        Me.txtReliefClaimed.Multiline = True
        Me.txtReliefClaimed.Name = "txtReliefClaimed"
        Me.txtReliefClaimed.Size = New System.Drawing.Size(402, 35)
        Me.txtReliefClaimed.TabIndex = 14
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(15, 565)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(134, 15)
        Me.Label22.TabIndex = 460
        Me.Label22.Text = "Relief claimed in appeal."
        '
        'txtAdvTaxPayable
        '
        Me.txtAdvTaxPayable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdvTaxPayable.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdvTaxPayable.Location = New System.Drawing.Point(423, 464)
        Me.txtAdvTaxPayable.Multiline = True
        Me.txtAdvTaxPayable.Name = "txtAdvTaxPayable"
        Me.txtAdvTaxPayable.Size = New System.Drawing.Size(402, 90)
        Me.txtAdvTaxPayable.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(15, 464)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(367, 90)
        Me.Label21.TabIndex = 458
        Me.Label21.Text = resources.GetString("Label21.Text")
        '
        'txtReturnDetails
        '
        Me.txtReturnDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReturnDetails.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReturnDetails.Location = New System.Drawing.Point(423, 393)
        Me.txtReturnDetails.Multiline = True
        Me.txtReturnDetails.Name = "txtReturnDetails"
        Me.txtReturnDetails.Size = New System.Drawing.Size(402, 60)
        Me.txtReturnDetails.TabIndex = 12
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(15, 393)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(370, 60)
        Me.Label20.TabIndex = 456
        Me.Label20.Text = resources.GetString("Label20.Text")
        '
        'txtAppealSection
        '
        Me.txtAppealSection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAppealSection.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppealSection.Location = New System.Drawing.Point(423, 351)
        Me.txtAppealSection.Multiline = True
        Me.txtAppealSection.Name = "txtAppealSection"
        Me.txtAppealSection.Size = New System.Drawing.Size(402, 35)
        Me.txtAppealSection.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(15, 353)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(349, 30)
        Me.Label19.TabIndex = 454
        Me.Label19.Text = "Section and clause of the Income-tax Act, 1961, under which the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "appeal is " &
    "perferred."
        '
        'txtIntimationDate
        '
        Me.txtIntimationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIntimationDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntimationDate.Location = New System.Drawing.Point(423, 314)
        Me.txtIntimationDate.Name = "txtIntimationDate"
        Me.txtIntimationDate.Size = New System.Drawing.Size(402, 21)
        Me.txtIntimationDate.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(15, 318)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(361, 30)
        Me.Label18.TabIndex = 452
        Me.Label18.Text = "In any other case, the date of service of the intimation of the order " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "appeal" &
    "ed against."
        '
        'txtDemandNoticeDate
        '
        Me.txtDemandNoticeDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDemandNoticeDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDemandNoticeDate.Location = New System.Drawing.Point(423, 276)
        Me.txtDemandNoticeDate.Name = "txtDemandNoticeDate"
        Me.txtDemandNoticeDate.Size = New System.Drawing.Size(402, 21)
        Me.txtDemandNoticeDate.TabIndex = 9
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(15, 277)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(363, 30)
        Me.Label17.TabIndex = 450
        Me.Label17.Text = "Where the appeal relates to any assessment or penalty, the date of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "service" &
    " of the relevant notice of demand."
        '
        'txtTDSDate
        '
        Me.txtTDSDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTDSDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDSDate.Location = New System.Drawing.Point(423, 238)
        Me.txtTDSDate.Name = "txtTDSDate"
        Me.txtTDSDate.Size = New System.Drawing.Size(402, 21)
        Me.txtTDSDate.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(15, 240)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(381, 30)
        Me.Label16.TabIndex = 448
        Me.Label16.Text = "Where the appeal relates to any tax deducted under section 195(1), the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " date of" &
    " payment of the tax."
        '
        'txtOrderDetails
        '
        Me.txtOrderDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderDetails.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderDetails.Location = New System.Drawing.Point(423, 186)
        Me.txtOrderDetails.Multiline = True
        Me.txtOrderDetails.Name = "txtOrderDetails"
        Me.txtOrderDetails.Size = New System.Drawing.Size(402, 46)
        Me.txtOrderDetails.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(15, 188)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(342, 45)
        Me.Label15.TabIndex = 446
        Me.Label15.Text = "Sec. and sub-sec. of the Income-tax Act, 1961, under which the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Assessing Officer/Valuat" &
    "ion Officer passed the order appealed " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "against and the date of such ord" &
    "er."
        '
        'txtAssessingOfficer
        '
        Me.txtAssessingOfficer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAssessingOfficer.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssessingOfficer.Location = New System.Drawing.Point(423, 159)
        Me.txtAssessingOfficer.Name = "txtAssessingOfficer"
        Me.txtAssessingOfficer.Size = New System.Drawing.Size(402, 21)
        Me.txtAssessingOfficer.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(15, 161)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(384, 15)
        Me.Label14.TabIndex = 444
        Me.Label14.Text = "Assessing Office/Valuation Officer passing the order appealed against."
        '
        'mskAppealAY
        '
        Me.mskAppealAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAppealAY.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAppealAY.Location = New System.Drawing.Point(423, 132)
        Me.mskAppealAY.Mask = "####-####"
        Me.mskAppealAY.Name = "mskAppealAY"
        Me.mskAppealAY.Size = New System.Drawing.Size(402, 21)
        Me.mskAppealAY.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(15, 134)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(360, 15)
        Me.Label13.TabIndex = 404
        Me.Label13.Text = "Assessment year in connection with which the appeal is preferred."
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN.Location = New System.Drawing.Point(423, 105)
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(402, 21)
        Me.txtPAN.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(15, 107)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(157, 15)
        Me.Label12.TabIndex = 402
        Me.Label12.Text = "Permanent Account Number"
        '
        'txtAddr2
        '
        Me.txtAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddr2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddr2.Location = New System.Drawing.Point(423, 82)
        Me.txtAddr2.Name = "txtAddr2"
        Me.txtAddr2.Size = New System.Drawing.Size(402, 21)
        Me.txtAddr2.TabIndex = 3
        '
        'txtAddr1
        '
        Me.txtAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddr1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddr1.Location = New System.Drawing.Point(423, 59)
        Me.txtAddr1.Name = "txtAddr1"
        Me.txtAddr1.Size = New System.Drawing.Size(402, 21)
        Me.txtAddr1.TabIndex = 2
        '
        'txtOffName
        '
        Me.txtOffName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOffName.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOffName.Location = New System.Drawing.Point(423, 36)
        Me.txtOffName.Name = "txtOffName"
        Me.txtOffName.Size = New System.Drawing.Size(402, 21)
        Me.txtOffName.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(423, 13)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(402, 21)
        Me.txtName.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(194, 15)
        Me.Label11.TabIndex = 393
        Me.Label11.Text = "Name and address of the Appellant"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label35)
        Me.GroupBox11.Controls.Add(Me.Label34)
        Me.GroupBox11.Controls.Add(Me.txtVerificationDate)
        Me.GroupBox11.Controls.Add(Me.Label101)
        Me.GroupBox11.Controls.Add(Me.txtVerificationPlace)
        Me.GroupBox11.Controls.Add(Me.Label102)
        Me.GroupBox11.Controls.Add(Me.txtVerificationStatus)
        Me.GroupBox11.Controls.Add(Me.Label70)
        Me.GroupBox11.Controls.Add(Me.Label33)
        Me.GroupBox11.Controls.Add(Me.Label31)
        Me.GroupBox11.Controls.Add(Me.txtVerificationName)
        Me.GroupBox11.Controls.Add(Me.Label32)
        Me.GroupBox11.Controls.Add(Me.Label30)
        Me.GroupBox11.Controls.Add(Me.Label28)
        Me.GroupBox11.Controls.Add(Me.Label29)
        Me.GroupBox11.Controls.Add(Me.txtGroundsOfAppeal)
        Me.GroupBox11.Controls.Add(Me.Label27)
        Me.GroupBox11.Controls.Add(Me.Label26)
        Me.GroupBox11.Location = New System.Drawing.Point(12, 898)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(841, 440)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(559, 398)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(260, 2)
        Me.Label35.TabIndex = 539
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(437, 390)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(64, 15)
        Me.Label34.TabIndex = 538
        Me.Label34.Text = "Signature :"
        '
        'txtVerificationDate
        '
        Me.txtVerificationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerificationDate.Location = New System.Drawing.Point(119, 409)
        Me.txtVerificationDate.Mask = "##/##/####"
        Me.txtVerificationDate.Name = "txtVerificationDate"
        Me.txtVerificationDate.Size = New System.Drawing.Size(244, 21)
        Me.txtVerificationDate.TabIndex = 3
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(76, 412)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(35, 15)
        Me.Label101.TabIndex = 536
        Me.Label101.Text = "Date:"
        '
        'txtVerificationPlace
        '
        Me.txtVerificationPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationPlace.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerificationPlace.Location = New System.Drawing.Point(119, 386)
        Me.txtVerificationPlace.Name = "txtVerificationPlace"
        Me.txtVerificationPlace.Size = New System.Drawing.Size(244, 21)
        Me.txtVerificationPlace.TabIndex = 2
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(76, 387)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(38, 15)
        Me.Label102.TabIndex = 534
        Me.Label102.Text = "Place:"
        '
        'txtVerificationStatus
        '
        Me.txtVerificationStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationStatus.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerificationStatus.Location = New System.Drawing.Point(559, 409)
        Me.txtVerificationStatus.Name = "txtVerificationStatus"
        Me.txtVerificationStatus.Size = New System.Drawing.Size(266, 21)
        Me.txtVerificationStatus.TabIndex = 4
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(437, 413)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(116, 15)
        Me.Label70.TabIndex = 532
        Me.Label70.Text = "Status of Appellant :"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(76, 365)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(185, 15)
        Me.Label33.TabIndex = 531
        Me.Label33.Text = "best of my information and belief."
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(387, 340)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(387, 15)
        Me.Label31.TabIndex = 530
        Me.Label31.Text = "the appellant, do hereby declare that what is stated above is true to the "
        '
        'txtVerificationName
        '
        Me.txtVerificationName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerificationName.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVerificationName.Location = New System.Drawing.Point(92, 339)
        Me.txtVerificationName.Name = "txtVerificationName"
        Me.txtVerificationName.Size = New System.Drawing.Size(292, 21)
        Me.txtVerificationName.TabIndex = 1
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(76, 340)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 15)
        Me.Label32.TabIndex = 528
        Me.Label32.Text = "I,"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(330, 313)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(155, 15)
        Me.Label30.TabIndex = 527
        Me.Label30.Text = "FORM OF VERIFICATION"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(623, 298)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(200, 2)
        Me.Label28.TabIndex = 526
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(669, 303)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 15)
        Me.Label29.TabIndex = 525
        Me.Label29.Text = "   Signed  (Appellant)"
        '
        'txtGroundsOfAppeal
        '
        Me.txtGroundsOfAppeal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGroundsOfAppeal.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroundsOfAppeal.Location = New System.Drawing.Point(70, 54)
        Me.txtGroundsOfAppeal.Multiline = True
        Me.txtGroundsOfAppeal.Name = "txtGroundsOfAppeal"
        Me.txtGroundsOfAppeal.Size = New System.Drawing.Size(719, 211)
        Me.txtGroundsOfAppeal.TabIndex = 0
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(327, 36)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(164, 17)
        Me.Label27.TabIndex = 469
        Me.Label27.Text = "GROUNDS OF APPEAL"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(281, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(257, 17)
        Me.Label26.TabIndex = 468
        Me.Label26.Text = "STATEMENT OF FACTS (ATTACHED)"
        '
        'frmForm35
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(880, 741)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmForm35"
        Me.Text = "Form No.35"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboAssessmentYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents txtNo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAppealCity As System.Windows.Forms.TextBox
    Friend WithEvents mskYear As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtMailingAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMailingAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtOfficeName As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtSectionPending As System.Windows.Forms.TextBox
    Friend WithEvents txtAssessingOfficerPending As System.Windows.Forms.TextBox
    Friend WithEvents mskPendingAY As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtCommissionerPending As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtReliefClaimed As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtAdvTaxPayable As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtReturnDetails As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtAppealSection As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtIntimationDate As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtDemandNoticeDate As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtTDSDate As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtOrderDetails As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtAssessingOfficer As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents mskAppealAY As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtPAN As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtOffName As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtGroundsOfAppeal As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtVerificationName As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtVerificationDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents txtVerificationPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents txtVerificationStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
