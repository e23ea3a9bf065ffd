<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm29B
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm29B))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblAY = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtForName = New System.Windows.Forms.TextBox()
        Me.txtMAT = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txt75OfBookProfit = New System.Windows.Forms.TextBox()
        Me.txtBookProfit = New System.Windows.Forms.TextBox()
        Me.txtNegativeAdj = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtPositiveAdj = New System.Windows.Forms.TextBox()
        Me.txtNetProfit = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chkNO2 = New System.Windows.Forms.CheckBox()
        Me.chkYES2 = New System.Windows.Forms.CheckBox()
        Me.chkNO1 = New System.Windows.Forms.CheckBox()
        Me.chkYES1 = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtITPayable = New System.Windows.Forms.TextBox()
        Me.txtCoTotalIncome = New System.Windows.Forms.TextBox()
        Me.txtAssesseeAY = New System.Windows.Forms.TextBox()
        Me.txtAssesseePAN = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtAssesseeAddr1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtAssesseeName = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbName = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCA = New System.Windows.Forms.TextBox()
        Me.mskDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTaxPayable = New System.Windows.Forms.TextBox()
        Me.txtAY = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtYearEnded = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBussNature = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblAY)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(992, 81)
        Me.Panel1.TabIndex = 0
        '
        'lblAY
        '
        Me.lblAY.AutoSize = True
        Me.lblAY.BackColor = System.Drawing.Color.Transparent
        Me.lblAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAY.Location = New System.Drawing.Point(133, 3)
        Me.lblAY.Name = "lblAY"
        Me.lblAY.Size = New System.Drawing.Size(77, 16)
        Me.lblAY.TabIndex = 655
        Me.lblAY.Text = "2014-2015"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTop)
        Me.GroupBox1.Controls.Add(Me.txtLeft)
        Me.GroupBox1.Controls.Add(Me.Label106)
        Me.GroupBox1.Controls.Add(Me.Label107)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(786, 26)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(166, 48)
        Me.GroupBox1.TabIndex = 447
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
        Me.btnClose.Location = New System.Drawing.Point(889, 1)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(76, 25)
        Me.btnClose.TabIndex = 445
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
        Me.btnSave.Location = New System.Drawing.Point(655, 1)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(76, 25)
        Me.btnSave.TabIndex = 442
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
        Me.btnPrint.Location = New System.Drawing.Point(817, 1)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(71, 25)
        Me.btnPrint.TabIndex = 444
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
        Me.btnPreview.Location = New System.Drawing.Point(732, 1)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(84, 25)
        Me.btnPreview.TabIndex = 443
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(184, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(596, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Report under section 115JB of the Income -tax Act, 1961 for computing the book pr" & _
            "ofits of the company"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(3, 3)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(114, 16)
        Me.Label60.TabIndex = 440
        Me.Label60.Text = "Assessment Year"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssesseeNo.Location = New System.Drawing.Point(2, 26)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(37, 16)
        Me.lblAssesseeNo.TabIndex = 439
        Me.lblAssesseeNo.Text = "ANO"
        Me.lblAssesseeNo.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(430, 25)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "[See rule 40B]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(409, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Form No. 29B"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.txtPAN)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtForName)
        Me.Panel2.Controls.Add(Me.txtMAT)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.txt75OfBookProfit)
        Me.Panel2.Controls.Add(Me.txtBookProfit)
        Me.Panel2.Controls.Add(Me.txtNegativeAdj)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.txtPositiveAdj)
        Me.Panel2.Controls.Add(Me.txtNetProfit)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.chkNO2)
        Me.Panel2.Controls.Add(Me.chkYES2)
        Me.Panel2.Controls.Add(Me.chkNO1)
        Me.Panel2.Controls.Add(Me.chkYES1)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.txtITPayable)
        Me.Panel2.Controls.Add(Me.txtCoTotalIncome)
        Me.Panel2.Controls.Add(Me.txtAssesseeAY)
        Me.Panel2.Controls.Add(Me.txtAssesseePAN)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.txtAssesseeAddr1)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.txtAssesseeName)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.cmbName)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtCA)
        Me.Panel2.Controls.Add(Me.mskDate)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txtTaxPayable)
        Me.Panel2.Controls.Add(Me.txtAY)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtYearEnded)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtBussNature)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txtAddress1)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtName)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 81)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(992, 632)
        Me.Panel2.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(27, 137)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(488, 16)
        Me.Label33.TabIndex = 65
        Me.Label33.Text = ", which has been determined on the basis of the details in Annexure A to this Form."
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(513, 117)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(38, 16)
        Me.Label32.TabIndex = 64
        Me.Label32.Text = "is Rs"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(27, 117)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(372, 16)
        Me.Label20.TabIndex = 63
        Me.Label20.Text = "115JB of the Income-tax Act in respect of the assessment year"
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN.Location = New System.Drawing.Point(82, 51)
        Me.txtPAN.MaxLength = 10
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(139, 21)
        Me.txtPAN.TabIndex = 62
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 16)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "PAN"
        '
        'txtForName
        '
        Me.txtForName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtForName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtForName.Location = New System.Drawing.Point(627, 201)
        Me.txtForName.Name = "txtForName"
        Me.txtForName.Size = New System.Drawing.Size(232, 21)
        Me.txtForName.TabIndex = 60
        '
        'txtMAT
        '
        Me.txtMAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMAT.Location = New System.Drawing.Point(662, 765)
        Me.txtMAT.MaxLength = 30
        Me.txtMAT.Name = "txtMAT"
        Me.txtMAT.Size = New System.Drawing.Size(197, 21)
        Me.txtMAT.TabIndex = 59
        Me.txtMAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(8, 759)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(633, 54)
        Me.Label31.TabIndex = 56
        Me.Label31.Text = resources.GetString("Label31.Text")
        '
        'txt75OfBookProfit
        '
        Me.txt75OfBookProfit.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txt75OfBookProfit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt75OfBookProfit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt75OfBookProfit.Location = New System.Drawing.Point(661, 727)
        Me.txt75OfBookProfit.MaxLength = 30
        Me.txt75OfBookProfit.Name = "txt75OfBookProfit"
        Me.txt75OfBookProfit.Size = New System.Drawing.Size(197, 21)
        Me.txt75OfBookProfit.TabIndex = 55
        Me.txt75OfBookProfit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBookProfit
        '
        Me.txtBookProfit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBookProfit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBookProfit.Location = New System.Drawing.Point(661, 700)
        Me.txtBookProfit.MaxLength = 30
        Me.txtBookProfit.Name = "txtBookProfit"
        Me.txtBookProfit.Size = New System.Drawing.Size(197, 21)
        Me.txtBookProfit.TabIndex = 54
        Me.txtBookProfit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNegativeAdj
        '
        Me.txtNegativeAdj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNegativeAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNegativeAdj.Location = New System.Drawing.Point(661, 668)
        Me.txtNegativeAdj.MaxLength = 30
        Me.txtNegativeAdj.Name = "txtNegativeAdj"
        Me.txtNegativeAdj.Size = New System.Drawing.Size(197, 21)
        Me.txtNegativeAdj.TabIndex = 53
        Me.txtNegativeAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 732)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(307, 16)
        Me.Label30.TabIndex = 52
        Me.Label30.Text = "13. 18.5% of ""book profit"" as computed in 12 above"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 707)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(462, 16)
        Me.Label29.TabIndex = 51
        Me.Label29.Text = "12. Book profit as computed according to Explanation given in sub-section (2)"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 668)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(633, 32)
        Me.Label28.TabIndex = 50
        Me.Label28.Text = "11. The amount as referred to in item 10 as reduced by the amounts referred to in" & _
            " clauses (i) to (vii) of Explanation of sub-section (2) of this section (file wor" & _
            "king separately, where required)"
        '
        'txtPositiveAdj
        '
        Me.txtPositiveAdj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPositiveAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPositiveAdj.Location = New System.Drawing.Point(662, 637)
        Me.txtPositiveAdj.MaxLength = 30
        Me.txtPositiveAdj.Name = "txtPositiveAdj"
        Me.txtPositiveAdj.Size = New System.Drawing.Size(197, 21)
        Me.txtPositiveAdj.TabIndex = 49
        Me.txtPositiveAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNetProfit
        '
        Me.txtNetProfit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNetProfit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetProfit.Location = New System.Drawing.Point(662, 603)
        Me.txtNetProfit.MaxLength = 30
        Me.txtNetProfit.Name = "txtNetProfit"
        Me.txtNetProfit.Size = New System.Drawing.Size(197, 21)
        Me.txtNetProfit.TabIndex = 48
        Me.txtNetProfit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 630)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(633, 38)
        Me.Label27.TabIndex = 47
        Me.Label27.Text = resources.GetString("Label27.Text")
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(11, 605)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(430, 16)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "9. Net profit according to Profit and Loss Account referred to in (7) above"
        '
        'chkNO2
        '
        Me.chkNO2.AutoSize = True
        Me.chkNO2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkNO2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNO2.Location = New System.Drawing.Point(774, 542)
        Me.chkNO2.Name = "chkNO2"
        Me.chkNO2.Size = New System.Drawing.Size(42, 20)
        Me.chkNO2.TabIndex = 44
        Me.chkNO2.Text = "No"
        Me.chkNO2.UseVisualStyleBackColor = True
        '
        'chkYES2
        '
        Me.chkYES2.AutoSize = True
        Me.chkYES2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkYES2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkYES2.Location = New System.Drawing.Point(662, 542)
        Me.chkYES2.Name = "chkYES2"
        Me.chkYES2.Size = New System.Drawing.Size(48, 20)
        Me.chkYES2.TabIndex = 43
        Me.chkYES2.Text = "Yes"
        Me.chkYES2.UseVisualStyleBackColor = True
        '
        'chkNO1
        '
        Me.chkNO1.AutoSize = True
        Me.chkNO1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkNO1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNO1.Location = New System.Drawing.Point(774, 497)
        Me.chkNO1.Name = "chkNO1"
        Me.chkNO1.Size = New System.Drawing.Size(42, 20)
        Me.chkNO1.TabIndex = 42
        Me.chkNO1.Text = "No"
        Me.chkNO1.UseVisualStyleBackColor = True
        '
        'chkYES1
        '
        Me.chkYES1.AutoSize = True
        Me.chkYES1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkYES1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkYES1.Location = New System.Drawing.Point(662, 497)
        Me.chkYES1.Name = "chkYES1"
        Me.chkYES1.Size = New System.Drawing.Size(48, 20)
        Me.chkYES1.TabIndex = 41
        Me.chkYES1.Text = "Yes"
        Me.chkYES1.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(11, 537)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(643, 67)
        Me.Label25.TabIndex = 40
        Me.Label25.Text = resources.GetString("Label25.Text")
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(11, 499)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(630, 32)
        Me.Label24.TabIndex = 39
        Me.Label24.Text = "7. Whether Profit and Loss Account is prepared in accordance with the provisions " & _
            "of Parts II and III of Schedule VI to the Companies Act, 1956 (1 of 1956)"
        '
        'txtITPayable
        '
        Me.txtITPayable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtITPayable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtITPayable.Location = New System.Drawing.Point(662, 473)
        Me.txtITPayable.MaxLength = 30
        Me.txtITPayable.Name = "txtITPayable"
        Me.txtITPayable.Size = New System.Drawing.Size(196, 21)
        Me.txtITPayable.TabIndex = 38
        Me.txtITPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCoTotalIncome
        '
        Me.txtCoTotalIncome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCoTotalIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoTotalIncome.Location = New System.Drawing.Point(662, 451)
        Me.txtCoTotalIncome.MaxLength = 30
        Me.txtCoTotalIncome.Name = "txtCoTotalIncome"
        Me.txtCoTotalIncome.Size = New System.Drawing.Size(196, 21)
        Me.txtCoTotalIncome.TabIndex = 37
        Me.txtCoTotalIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAssesseeAY
        '
        Me.txtAssesseeAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAssesseeAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssesseeAY.Location = New System.Drawing.Point(662, 429)
        Me.txtAssesseeAY.MaxLength = 10
        Me.txtAssesseeAY.Name = "txtAssesseeAY"
        Me.txtAssesseeAY.Size = New System.Drawing.Size(196, 21)
        Me.txtAssesseeAY.TabIndex = 36
        '
        'txtAssesseePAN
        '
        Me.txtAssesseePAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAssesseePAN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAssesseePAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssesseePAN.Location = New System.Drawing.Point(662, 407)
        Me.txtAssesseePAN.MaxLength = 10
        Me.txtAssesseePAN.Name = "txtAssesseePAN"
        Me.txtAssesseePAN.Size = New System.Drawing.Size(196, 21)
        Me.txtAssesseePAN.TabIndex = 35
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(11, 475)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(232, 16)
        Me.Label23.TabIndex = 34
        Me.Label23.Text = "6. Income-tax payable on total income"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(11, 453)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(341, 16)
        Me.Label22.TabIndex = 33
        Me.Label22.Text = "5. Total income of the company under the Income-tax Act"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(11, 431)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(125, 16)
        Me.Label21.TabIndex = 32
        Me.Label21.Text = "4. Assessment year"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 409)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(188, 16)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "3. Permanent Account Number"
        '
        'txtAssesseeAddr1
        '
        Me.txtAssesseeAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAssesseeAddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssesseeAddr1.Location = New System.Drawing.Point(350, 368)
        Me.txtAssesseeAddr1.Multiline = True
        Me.txtAssesseeAddr1.Name = "txtAssesseeAddr1"
        Me.txtAssesseeAddr1.Size = New System.Drawing.Size(508, 38)
        Me.txtAssesseeAddr1.TabIndex = 27
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(11, 368)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(151, 16)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "2. Particulars of address"
        '
        'txtAssesseeName
        '
        Me.txtAssesseeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAssesseeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssesseeName.Location = New System.Drawing.Point(350, 346)
        Me.txtAssesseeName.Name = "txtAssesseeName"
        Me.txtAssesseeName.Size = New System.Drawing.Size(508, 21)
        Me.txtAssesseeName.TabIndex = 25
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(11, 346)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(156, 16)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "1. Name of the assessee"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(27, 311)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(647, 13)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Details relating to the computation of Book Profits for the purposes of section 1" & _
            "15JB of the Income -tax Act,1961"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(289, 295)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(117, 16)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "[See paragraph 2]"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(288, 277)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 16)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "ANNEXURE A"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(576, 276)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 16)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Name"
        '
        'cmbName
        '
        Me.cmbName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbName.FormattingEnabled = True
        Me.cmbName.Location = New System.Drawing.Point(627, 270)
        Me.cmbName.Name = "cmbName"
        Me.cmbName.Size = New System.Drawing.Size(234, 23)
        Me.cmbName.TabIndex = 19
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(692, 250)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 16)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Signed Accountant"
        '
        'txtCA
        '
        Me.txtCA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCA.Location = New System.Drawing.Point(627, 227)
        Me.txtCA.Name = "txtCA"
        Me.txtCA.Size = New System.Drawing.Size(232, 21)
        Me.txtCA.TabIndex = 17
        '
        'mskDate
        '
        Me.mskDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDate.Location = New System.Drawing.Point(56, 205)
        Me.mskDate.Mask = "##/##/####"
        Me.mskDate.Name = "mskDate"
        Me.mskDate.Size = New System.Drawing.Size(80, 21)
        Me.mskDate.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 208)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 16)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Date"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 161)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(863, 37)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "3. In my/our * opinion and to the best of my/our * knowledge and according to the " & _
            "explanations given to me/us * the particulars given in the Annexure A are true " & _
            " And correct."
        '
        'txtTaxPayable
        '
        Me.txtTaxPayable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTaxPayable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxPayable.Location = New System.Drawing.Point(557, 115)
        Me.txtTaxPayable.Name = "txtTaxPayable"
        Me.txtTaxPayable.Size = New System.Drawing.Size(106, 21)
        Me.txtTaxPayable.TabIndex = 13
        Me.txtTaxPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAY
        '
        Me.txtAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAY.Location = New System.Drawing.Point(405, 115)
        Me.txtAY.MaxLength = 10
        Me.txtAY.Name = "txtAY"
        Me.txtAY.Size = New System.Drawing.Size(102, 21)
        Me.txtAY.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(11, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(847, 21)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "2. (a) * I/We certify that the book profit has been computed in accordance with th" & _
            "e provisions of this section The tax payable under section"
        '
        'txtYearEnded
        '
        Me.txtYearEnded.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYearEnded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYearEnded.Location = New System.Drawing.Point(592, 75)
        Me.txtYearEnded.Name = "txtYearEnded"
        Me.txtYearEnded.Size = New System.Drawing.Size(97, 21)
        Me.txtYearEnded.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(562, 16)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = " (nature of business in order to arrive at the book profit during the year ended o" & _
            "n the 31st March"
        '
        'txtBussNature
        '
        Me.txtBussNature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBussNature.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBussNature.Location = New System.Drawing.Point(449, 51)
        Me.txtBussNature.Name = "txtBussNature"
        Me.txtBussNature.Size = New System.Drawing.Size(410, 21)
        Me.txtBussNature.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(265, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(147, 16)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "engaged in business of"
        '
        'txtAddress1
        '
        Me.txtAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress1.Location = New System.Drawing.Point(82, 26)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(777, 21)
        Me.txtAddress1.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "address"
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(336, 4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(523, 21)
        Me.txtName.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(319, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "1. I/We * have examined the accounts and records of"
        '
        'frmForm29B
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 713)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmForm29B"
        Me.Text = "Form No. 29B"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbName As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCA As System.Windows.Forms.TextBox
    Friend WithEvents mskDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTaxPayable As System.Windows.Forms.TextBox
    Friend WithEvents txtAY As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtYearEnded As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBussNature As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtITPayable As System.Windows.Forms.TextBox
    Friend WithEvents txtCoTotalIncome As System.Windows.Forms.TextBox
    Friend WithEvents txtAssesseeAY As System.Windows.Forms.TextBox
    Friend WithEvents txtAssesseePAN As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtAssesseeAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtAssesseeName As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkNO2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkYES2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkNO1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkYES1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtPositiveAdj As System.Windows.Forms.TextBox
    Friend WithEvents txtNetProfit As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtMAT As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtBookProfit As System.Windows.Forms.TextBox
    Friend WithEvents txtNegativeAdj As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtForName As System.Windows.Forms.TextBox
    Friend WithEvents txtPAN As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txt75OfBookProfit As System.Windows.Forms.TextBox
    Friend WithEvents lblAY As System.Windows.Forms.Label
End Class
