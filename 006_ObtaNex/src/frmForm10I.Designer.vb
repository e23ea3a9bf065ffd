<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm10I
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm10I))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.mskDate1 = New System.Windows.Forms.MaskedTextBox()
        Me.mskDate2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtPlaceVerify2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtPlaceVerify1 = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPY = New System.Windows.Forms.TextBox()
        Me.txtDiseasesVerify = New System.Windows.Forms.TextBox()
        Me.txtNameVerify = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSpecialistFatherVerify = New System.Windows.Forms.TextBox()
        Me.txtSpecialistNameVerify = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFather = New System.Windows.Forms.TextBox()
        Me.txtSpecialistName = New System.Windows.Forms.TextBox()
        Me.txtDiseases = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDiseasePercent = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtDependentOnName = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblAY = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblAY)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(992, 67)
        Me.Panel1.TabIndex = 103
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(11, 40)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 548
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.txtTop)
        Me.GroupBox4.Controls.Add(Me.txtLeft)
        Me.GroupBox4.Controls.Add(Me.Label58)
        Me.GroupBox4.Controls.Add(Me.Label59)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(658, 27)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(199, 35)
        Me.GroupBox4.TabIndex = 121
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
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(98, 15)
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
        Me.btnPrint.Location = New System.Drawing.Point(735, 2)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(58, 25)
        Me.btnPrint.TabIndex = 4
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
        Me.btnClose.Location = New System.Drawing.Point(796, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(63, 25)
        Me.btnClose.TabIndex = 5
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
        Me.btnPreview.Location = New System.Drawing.Point(659, 2)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(73, 25)
        Me.btnPreview.TabIndex = 3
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
        Me.btnSave.Location = New System.Drawing.Point(593, 2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 25)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(383, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 16)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "[ See rule 11DD ]"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(382, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(119, 20)
        Me.Label106.TabIndex = 110
        Me.Label106.Text = "Form No. 10-I"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 16)
        Me.Label8.TabIndex = 99
        Me.Label8.Text = "Assessment &Year"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(205, 42)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(442, 15)
        Me.Label45.TabIndex = 547
        Me.Label45.Text = "Certificate of prescribed authority for the purposes of section 80DDB"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.mskDate1)
        Me.Panel2.Controls.Add(Me.mskDate2)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.txtPlaceVerify2)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.txtPlaceVerify1)
        Me.Panel2.Controls.Add(Me.Label102)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txtPY)
        Me.Panel2.Controls.Add(Me.txtDiseasesVerify)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtNameVerify)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtSpecialistFatherVerify)
        Me.Panel2.Controls.Add(Me.txtSpecialistNameVerify)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtFather)
        Me.Panel2.Controls.Add(Me.txtSpecialistName)
        Me.Panel2.Controls.Add(Me.txtDiseases)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.txtDiseasePercent)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.txtDependentOnName)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtAddress)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtName)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 67)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(992, 646)
        Me.Panel2.TabIndex = 104
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(24, 458)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(879, 19)
        Me.Label25.TabIndex = 583
        Me.Label25.Text = resources.GetString("Label25.Text")
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(24, 402)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(91, 16)
        Me.Label24.TabIndex = 582
        Me.Label24.Text = "S/o (W/o) Shri"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(657, 614)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(184, 2)
        Me.Label23.TabIndex = 581
        '
        'mskDate1
        '
        Me.mskDate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate1.Location = New System.Drawing.Point(322, 539)
        Me.mskDate1.Mask = "##/##/####"
        Me.mskDate1.Name = "mskDate1"
        Me.mskDate1.Size = New System.Drawing.Size(120, 21)
        Me.mskDate1.TabIndex = 19
        '
        'mskDate2
        '
        Me.mskDate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate2.Location = New System.Drawing.Point(322, 598)
        Me.mskDate2.Mask = "##/##/####"
        Me.mskDate2.Name = "mskDate2"
        Me.mskDate2.Size = New System.Drawing.Size(120, 21)
        Me.mskDate2.TabIndex = 21
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(278, 600)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(43, 16)
        Me.Label19.TabIndex = 579
        Me.Label19.Text = "Date :"
        '
        'txtPlaceVerify2
        '
        Me.txtPlaceVerify2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlaceVerify2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaceVerify2.Location = New System.Drawing.Point(68, 598)
        Me.txtPlaceVerify2.Name = "txtPlaceVerify2"
        Me.txtPlaceVerify2.Size = New System.Drawing.Size(185, 21)
        Me.txtPlaceVerify2.TabIndex = 20
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(24, 600)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(46, 16)
        Me.Label20.TabIndex = 577
        Me.Label20.Text = "Place:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(593, 606)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 15)
        Me.Label22.TabIndex = 575
        Me.Label22.Text = "Signature :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(24, 563)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(921, 32)
        Me.Label18.TabIndex = 574
        Me.Label18.Text = "To be countersigned by the Head of the Government hospital, where the prescribed a" & _
    "uthority is a specialist with post-graduate degree in General or Internal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Medicine."
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(278, 541)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(43, 16)
        Me.Label31.TabIndex = 572
        Me.Label31.Text = "Date :"
        '
        'txtPlaceVerify1
        '
        Me.txtPlaceVerify1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPlaceVerify1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlaceVerify1.Location = New System.Drawing.Point(68, 539)
        Me.txtPlaceVerify1.Name = "txtPlaceVerify1"
        Me.txtPlaceVerify1.Size = New System.Drawing.Size(185, 21)
        Me.txtPlaceVerify1.TabIndex = 18
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(24, 541)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(46, 16)
        Me.Label102.TabIndex = 570
        Me.Label102.Text = "Place:"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(657, 555)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(184, 2)
        Me.Label32.TabIndex = 569
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(593, 547)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(64, 15)
        Me.Label33.TabIndex = 568
        Me.Label33.Text = "Signature :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(24, 520)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(470, 16)
        Me.Label11.TabIndex = 567
        Me.Label11.Text = "I certify that the information furnished above is true to the best of my knowledge" & _
    "."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(24, 504)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(725, 16)
        Me.Label10.TabIndex = 566
        Me.Label10.Text = "I also certify (only in case of neurological disease) that the extent of disabilit" & _
    "y is more than 40% (Strike off, if not applicable)."
        '
        'txtPY
        '
        Me.txtPY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPY.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPY.Location = New System.Drawing.Point(572, 480)
        Me.txtPY.Name = "txtPY"
        Me.txtPY.Size = New System.Drawing.Size(105, 21)
        Me.txtPY.TabIndex = 17
        '
        'txtDiseasesVerify
        '
        Me.txtDiseasesVerify.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiseasesVerify.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiseasesVerify.Location = New System.Drawing.Point(27, 480)
        Me.txtDiseasesVerify.Name = "txtDiseasesVerify"
        Me.txtDiseasesVerify.Size = New System.Drawing.Size(225, 21)
        Me.txtDiseasesVerify.TabIndex = 16
        '
        'txtNameVerify
        '
        Me.txtNameVerify.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameVerify.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameVerify.Location = New System.Drawing.Point(264, 427)
        Me.txtNameVerify.Name = "txtNameVerify"
        Me.txtNameVerify.Size = New System.Drawing.Size(591, 21)
        Me.txtNameVerify.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 429)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(231, 16)
        Me.Label4.TabIndex = 560
        Me.Label4.Text = "in the case of the patient Shri/Smt./Ms."
        '
        'txtSpecialistFatherVerify
        '
        Me.txtSpecialistFatherVerify.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpecialistFatherVerify.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecialistFatherVerify.Location = New System.Drawing.Point(264, 400)
        Me.txtSpecialistFatherVerify.Name = "txtSpecialistFatherVerify"
        Me.txtSpecialistFatherVerify.Size = New System.Drawing.Size(591, 21)
        Me.txtSpecialistFatherVerify.TabIndex = 14
        '
        'txtSpecialistNameVerify
        '
        Me.txtSpecialistNameVerify.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpecialistNameVerify.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecialistNameVerify.Location = New System.Drawing.Point(264, 373)
        Me.txtSpecialistNameVerify.Name = "txtSpecialistNameVerify"
        Me.txtSpecialistNameVerify.Size = New System.Drawing.Size(591, 21)
        Me.txtSpecialistNameVerify.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(368, 346)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 15)
        Me.Label2.TabIndex = 557
        Me.Label2.Text = "VERIFICATION"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 375)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 16)
        Me.Label5.TabIndex = 556
        Me.Label5.Text = "This is to verify that I, Dr."
        '
        'txtFather
        '
        Me.txtFather.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFather.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFather.Location = New System.Drawing.Point(209, 85)
        Me.txtFather.Name = "txtFather"
        Me.txtFather.Size = New System.Drawing.Size(647, 21)
        Me.txtFather.TabIndex = 2
        '
        'txtSpecialistName
        '
        Me.txtSpecialistName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpecialistName.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecialistName.Location = New System.Drawing.Point(369, 270)
        Me.txtSpecialistName.Multiline = True
        Me.txtSpecialistName.Name = "txtSpecialistName"
        Me.txtSpecialistName.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSpecialistName.Size = New System.Drawing.Size(487, 63)
        Me.txtSpecialistName.TabIndex = 8
        '
        'txtDiseases
        '
        Me.txtDiseases.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiseases.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiseases.Location = New System.Drawing.Point(369, 179)
        Me.txtDiseases.Multiline = True
        Me.txtDiseases.Name = "txtDiseases"
        Me.txtDiseases.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDiseases.Size = New System.Drawing.Size(487, 39)
        Me.txtDiseases.TabIndex = 6
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 272)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(363, 72)
        Me.Label17.TabIndex = 538
        Me.Label17.Text = "7.  Name, address, registration number and qualification of the specialist issuin" & _
    "g the certificate, along with the name and address of the Government hospital.[s" & _
    "ee rule 11DD(2)]"
        '
        'txtDiseasePercent
        '
        Me.txtDiseasePercent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiseasePercent.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiseasePercent.Location = New System.Drawing.Point(369, 221)
        Me.txtDiseasePercent.Multiline = True
        Me.txtDiseasePercent.Name = "txtDiseasePercent"
        Me.txtDiseasePercent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDiseasePercent.Size = New System.Drawing.Size(487, 39)
        Me.txtDiseasePercent.TabIndex = 7
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 217)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(365, 50)
        Me.Label16.TabIndex = 536
        Me.Label16.Text = "6.  For diseases or ailments mentioned in item (i) of clause(a)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      of sub-rule (1), whether the " & _
    "disability is 40% or more" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     (Please specify the extent)"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 182)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(368, 21)
        Me.Label15.TabIndex = 535
        Me.Label15.Text = "5.  Name of the diseases or ailments (please see rule 11DD)"
        '
        'txtDependentOnName
        '
        Me.txtDependentOnName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDependentOnName.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDependentOnName.Location = New System.Drawing.Point(369, 113)
        Me.txtDependentOnName.Multiline = True
        Me.txtDependentOnName.Name = "txtDependentOnName"
        Me.txtDependentOnName.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDependentOnName.Size = New System.Drawing.Size(487, 63)
        Me.txtDependentOnName.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 115)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(342, 36)
        Me.Label14.TabIndex = 533
        Me.Label14.Text = "4.  Name and address of the person on whom the patient is dependent and his relat" & _
    "ionship with the patient."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(109, 16)
        Me.Label13.TabIndex = 531
        Me.Label13.Text = "3.  Father's name"
        '
        'txtAddress
        '
        Me.txtAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(209, 44)
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(647, 35)
        Me.txtAddress.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 16)
        Me.Label12.TabIndex = 529
        Me.Label12.Text = "2.  Address"
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(209, 17)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(647, 21)
        Me.txtName.TabIndex = 0
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(3, 17)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(139, 16)
        Me.Label26.TabIndex = 527
        Me.Label26.Text = "1.  Name of the patient"
        '
        'lblAY
        '
        Me.lblAY.AutoSize = True
        Me.lblAY.BackColor = System.Drawing.Color.Transparent
        Me.lblAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAY.Location = New System.Drawing.Point(125, 6)
        Me.lblAY.Name = "lblAY"
        Me.lblAY.Size = New System.Drawing.Size(77, 16)
        Me.lblAY.TabIndex = 654
        Me.lblAY.Text = "2014-2015"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(258, 481)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(325, 18)
        Me.Label6.TabIndex = 562
        Me.Label6.Text = "disease/ailment during the previous year ending on"
        '
        'frmForm10I
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(992, 713)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmForm10I"
        Me.Text = " Form No. 10-I"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtSpecialistName As System.Windows.Forms.TextBox
    Friend WithEvents txtDiseases As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtDiseasePercent As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDependentOnName As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtFather As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialistFatherVerify As System.Windows.Forms.TextBox
    Friend WithEvents txtSpecialistNameVerify As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNameVerify As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPY As System.Windows.Forms.TextBox
    Friend WithEvents txtDiseasesVerify As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtPlaceVerify1 As System.Windows.Forms.TextBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtPlaceVerify2 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents mskDate1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskDate2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblAY As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
