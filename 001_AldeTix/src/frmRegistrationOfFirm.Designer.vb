<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistrationOfFirm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistrationOfFirm))
        Dim TipAppearance13 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType7 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim DateTimeCellType8 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Dim TipAppearance14 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim DateTimeCellType9 As FarPoint.Win.Spread.CellType.DateTimeCellType = New FarPoint.Win.Spread.CellType.DateTimeCellType()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblAssesseeNo = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRegistrationDate = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtRegistrationNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtWitnessAddress2 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtWitnessAddress1 = New System.Windows.Forms.TextBox()
        Me.txtWitnessDesignation = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtWitnessName = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtName5 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtName4 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtName3 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtName2 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtName1 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtMonth = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtDay = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.sprMinor = New FarPoint.Win.Spread.FpSpread()
        Me.sprMinor_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtParagraphNo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtProvision = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.sprPartners = New FarPoint.Win.Spread.FpSpread()
        Me.sprPartners_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.txtOtherPlace = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtFirmPlace3 = New System.Windows.Forms.TextBox()
        Me.txtFirmPlace4 = New System.Windows.Forms.TextBox()
        Me.txtFirmPlace1 = New System.Windows.Forms.TextBox()
        Me.txtFirmPlace2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtFirmNature = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtFirmName = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.sprMinor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMinor_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPartners, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprPartners_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtRegistrationDate)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtRegistrationNo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(817, 102)
        Me.Panel1.TabIndex = 105
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(335, 0)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(28, 13)
        Me.lblAssesseeNo.TabIndex = 588
        Me.lblAssesseeNo.Text = "ANo"
        Me.lblAssesseeNo.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(694, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(61, 25)
        Me.btnClose.TabIndex = 587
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
        Me.btnPrint.Location = New System.Drawing.Point(631, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 25)
        Me.btnPrint.TabIndex = 586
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
        Me.btnPreview.Location = New System.Drawing.Point(555, 3)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(70, 25)
        Me.btnPreview.TabIndex = 585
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
        Me.btnSave.Location = New System.Drawing.Point(489, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(65, 25)
        Me.btnSave.TabIndex = 584
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.txtTop)
        Me.GroupBox2.Controls.Add(Me.txtLeft)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.Label59)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(187, 37)
        Me.GroupBox2.TabIndex = 583
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(133, 12)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(46, 21)
        Me.txtTop.TabIndex = 1
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(47, 12)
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(377, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 16)
        Me.Label2.TabIndex = 582
        Me.Label2.Text = "[ See rule 3 ]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(303, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(247, 16)
        Me.Label1.TabIndex = 581
        Me.Label1.Text = "Application for Registration of Firm"
        '
        'txtRegistrationDate
        '
        Me.txtRegistrationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRegistrationDate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegistrationDate.Location = New System.Drawing.Point(185, 30)
        Me.txtRegistrationDate.Name = "txtRegistrationDate"
        Me.txtRegistrationDate.Size = New System.Drawing.Size(144, 22)
        Me.txtRegistrationDate.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(9, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(170, 16)
        Me.Label11.TabIndex = 577
        Me.Label11.Text = "DATE OF REGISTRATION"
        '
        'txtRegistrationNo
        '
        Me.txtRegistrationNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRegistrationNo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegistrationNo.Location = New System.Drawing.Point(185, 5)
        Me.txtRegistrationNo.Name = "txtRegistrationNo"
        Me.txtRegistrationNo.Size = New System.Drawing.Size(144, 22)
        Me.txtRegistrationNo.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 16)
        Me.Label4.TabIndex = 575
        Me.Label4.Text = "REGISTRATION No."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(382, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 15)
        Me.Label10.TabIndex = 574
        Me.Label10.Text = "SCHEDULE"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(381, 35)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(80, 18)
        Me.Label106.TabIndex = 110
        Me.Label106.Text = "FORM 'A'"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.txtWitnessAddress2)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.txtWitnessAddress1)
        Me.Panel2.Controls.Add(Me.txtWitnessDesignation)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.txtWitnessName)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label60)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.txtName5)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.txtName4)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.txtName3)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.txtName2)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.txtName1)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.txtMonth)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.txtDay)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.txtCity)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.sprMinor)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.txtParagraphNo)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.txtProvision)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.sprPartners)
        Me.Panel2.Controls.Add(Me.txtOtherPlace)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.txtFirmPlace3)
        Me.Panel2.Controls.Add(Me.txtFirmPlace4)
        Me.Panel2.Controls.Add(Me.txtFirmPlace1)
        Me.Panel2.Controls.Add(Me.txtFirmPlace2)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtFirmNature)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtFirmName)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 102)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(817, 683)
        Me.Panel2.TabIndex = 106
        '
        'txtWitnessAddress2
        '
        Me.txtWitnessAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitnessAddress2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitnessAddress2.Location = New System.Drawing.Point(186, 1543)
        Me.txtWitnessAddress2.Name = "txtWitnessAddress2"
        Me.txtWitnessAddress2.Size = New System.Drawing.Size(355, 21)
        Me.txtWitnessAddress2.TabIndex = 20
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(16, 1521)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(59, 16)
        Me.Label40.TabIndex = 631
        Me.Label40.Text = "Address"
        '
        'txtWitnessAddress1
        '
        Me.txtWitnessAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitnessAddress1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitnessAddress1.Location = New System.Drawing.Point(186, 1519)
        Me.txtWitnessAddress1.Name = "txtWitnessAddress1"
        Me.txtWitnessAddress1.Size = New System.Drawing.Size(355, 21)
        Me.txtWitnessAddress1.TabIndex = 19
        '
        'txtWitnessDesignation
        '
        Me.txtWitnessDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitnessDesignation.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitnessDesignation.Location = New System.Drawing.Point(186, 1495)
        Me.txtWitnessDesignation.Name = "txtWitnessDesignation"
        Me.txtWitnessDesignation.Size = New System.Drawing.Size(355, 21)
        Me.txtWitnessDesignation.TabIndex = 18
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(16, 1473)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(164, 16)
        Me.Label42.TabIndex = 628
        Me.Label42.Text = "Name of Attesting Witness"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(16, 1497)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(80, 16)
        Me.Label44.TabIndex = 627
        Me.Label44.Text = "Designation"
        '
        'txtWitnessName
        '
        Me.txtWitnessName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWitnessName.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWitnessName.Location = New System.Drawing.Point(186, 1471)
        Me.txtWitnessName.Name = "txtWitnessName"
        Me.txtWitnessName.Size = New System.Drawing.Size(355, 21)
        Me.txtWitnessName.TabIndex = 17
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(14, 1439)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(221, 16)
        Me.Label33.TabIndex = 625
        Me.Label33.Text = "particulars furnished therein are true."
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(57, 1423)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(720, 16)
        Me.Label32.TabIndex = 624
        Me.Label32.Text = "Certified that the persons who have signed the application have signed in my prese" & _
    "nce and have solemnly affired that the"
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.SystemColors.Control
        Me.Label60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(12, 1415)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(780, 1)
        Me.Label60.TabIndex = 623
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(600, 1387)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(145, 16)
        Me.Label31.TabIndex = 622
        Me.Label31.Text = "Names and Signatures"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(493, 1362)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(23, 16)
        Me.Label30.TabIndex = 621
        Me.Label30.Text = "(5)"
        '
        'txtName5
        '
        Me.txtName5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName5.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName5.Location = New System.Drawing.Point(522, 1360)
        Me.txtName5.Name = "txtName5"
        Me.txtName5.Size = New System.Drawing.Size(253, 21)
        Me.txtName5.TabIndex = 16
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(493, 1337)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(23, 16)
        Me.Label28.TabIndex = 619
        Me.Label28.Text = "(4)"
        '
        'txtName4
        '
        Me.txtName4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName4.Location = New System.Drawing.Point(522, 1335)
        Me.txtName4.Name = "txtName4"
        Me.txtName4.Size = New System.Drawing.Size(253, 21)
        Me.txtName4.TabIndex = 15
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(493, 1312)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(23, 16)
        Me.Label29.TabIndex = 617
        Me.Label29.Text = "(3)"
        '
        'txtName3
        '
        Me.txtName3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName3.Location = New System.Drawing.Point(522, 1310)
        Me.txtName3.Name = "txtName3"
        Me.txtName3.Size = New System.Drawing.Size(253, 21)
        Me.txtName3.TabIndex = 14
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(493, 1287)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(23, 16)
        Me.Label27.TabIndex = 615
        Me.Label27.Text = "(2)"
        '
        'txtName2
        '
        Me.txtName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName2.Location = New System.Drawing.Point(522, 1285)
        Me.txtName2.Name = "txtName2"
        Me.txtName2.Size = New System.Drawing.Size(253, 21)
        Me.txtName2.TabIndex = 13
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(493, 1262)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(23, 16)
        Me.Label26.TabIndex = 613
        Me.Label26.Text = "(1)"
        '
        'txtName1
        '
        Me.txtName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName1.Location = New System.Drawing.Point(522, 1260)
        Me.txtName1.Name = "txtName1"
        Me.txtName1.Size = New System.Drawing.Size(253, 21)
        Me.txtName1.TabIndex = 12
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(160, 1242)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 16)
        Me.Label25.TabIndex = 611
        Me.Label25.Text = "day of "
        '
        'txtMonth
        '
        Me.txtMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMonth.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth.Location = New System.Drawing.Point(225, 1240)
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.Size = New System.Drawing.Size(124, 21)
        Me.txtMonth.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(14, 1242)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(68, 16)
        Me.Label24.TabIndex = 609
        Me.Label24.Text = "Dated this"
        '
        'txtDay
        '
        Me.txtDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDay.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDay.Location = New System.Drawing.Point(84, 1240)
        Me.txtDay.Name = "txtDay"
        Me.txtDay.Size = New System.Drawing.Size(70, 21)
        Me.txtDay.TabIndex = 10
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(14, 1216)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(129, 16)
        Me.Label23.TabIndex = 607
        Me.Label23.Text = "Solemnly affirmed at"
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(161, 1215)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(188, 21)
        Me.txtCity.TabIndex = 9
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(12, 1193)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(263, 16)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "whatever in any of the particulars aforesaid."
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(81, 1177)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(728, 16)
        Me.Label21.TabIndex = 31
        Me.Label21.Text = "We also declared on solemn affirmation that up to the date of submission of this " & _
    "application there has not been any change"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(10, 1157)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(509, 16)
        Me.Label20.TabIndex = 603
        Me.Label20.Text = "paragraphs is stated on information and belief , and I/We believe the same to be " & _
    "true."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(352, 1135)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(404, 16)
        Me.Label19.TabIndex = 602
        Me.Label19.Text = "is true to our own knowledge and that what is stated in the remaining"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(12, 1134)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(94, 16)
        Me.Label18.TabIndex = 601
        Me.Label18.Text = "in paragraphs "
        '
        'sprMinor
        '
        Me.sprMinor.About = "3.0.2004.2005"
        Me.sprMinor.AccessibleDescription = "sprMinor, Sheet1, Row 0, Column 0, "
        Me.sprMinor.BackColor = System.Drawing.Color.Transparent
        Me.sprMinor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMinor.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprMinor.Location = New System.Drawing.Point(12, 937)
        Me.sprMinor.Name = "sprMinor"
        Me.sprMinor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprMinor.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMinor_Sheet1})
        Me.sprMinor.Size = New System.Drawing.Size(778, 159)
        Me.sprMinor.TabIndex = 600
        TipAppearance13.BackColor = System.Drawing.SystemColors.Info
        TipAppearance13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance13.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprMinor.TextTipAppearance = TipAppearance13
        Me.sprMinor.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprMinor_Sheet1
        '
        Me.sprMinor_Sheet1.Reset()
        Me.sprMinor_Sheet1.SheetName = "Sheet1"
        Me.sprMinor_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprMinor_Sheet1.ColumnCount = 5
        Me.sprMinor_Sheet1.RowCount = 5
        Me.sprMinor_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.Transparent
        Me.sprMinor_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprMinor_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.Transparent
        Me.sprMinor_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Name and Address of Minor"
        Me.sprMinor_Sheet1.ColumnHeader.Cells.Get(0, 2).BackColor = System.Drawing.Color.Transparent
        Me.sprMinor_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Name and Address of Guardian"
        Me.sprMinor_Sheet1.ColumnHeader.Cells.Get(0, 3).BackColor = System.Drawing.Color.Transparent
        Me.sprMinor_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Date of admission to benefits "
        Me.sprMinor_Sheet1.ColumnHeader.Cells.Get(0, 4).BackColor = System.Drawing.Color.Transparent
        Me.sprMinor_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Date when he/she will attain majority"
        Me.sprMinor_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMinor_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprMinor_Sheet1.ColumnHeader.Rows.Get(0).Height = 34.0!
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 10000000000.0R
        NumberCellType7.MinimumValue = -10000000.0R
        Me.sprMinor_Sheet1.Columns.Get(0).CellType = NumberCellType7
        Me.sprMinor_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMinor_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprMinor_Sheet1.Columns.Get(0).Locked = True
        Me.sprMinor_Sheet1.Columns.Get(0).Visible = False
        Me.sprMinor_Sheet1.Columns.Get(0).Width = 45.0!
        TextCellType9.MaxLength = 0
        TextCellType9.Multiline = True
        TextCellType9.WordWrap = True
        Me.sprMinor_Sheet1.Columns.Get(1).CellType = TextCellType9
        Me.sprMinor_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMinor_Sheet1.Columns.Get(1).Label = "Name and Address of Minor"
        Me.sprMinor_Sheet1.Columns.Get(1).Width = 234.0!
        TextCellType10.MaxLength = 0
        TextCellType10.Multiline = True
        TextCellType10.WordWrap = True
        Me.sprMinor_Sheet1.Columns.Get(2).CellType = TextCellType10
        Me.sprMinor_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMinor_Sheet1.Columns.Get(2).Label = "Name and Address of Guardian"
        Me.sprMinor_Sheet1.Columns.Get(2).Width = 224.0!
        DateTimeCellType7.Calendar = CType(resources.GetObject("DateTimeCellType1.Calendar"), System.Globalization.Calendar)
        DateTimeCellType7.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType7.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType7.DateDefault = New Date(2015, 4, 11, 10, 30, 36, 0)
        DateTimeCellType7.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType7.TimeDefault = New Date(2015, 4, 11, 10, 30, 36, 0)
        DateTimeCellType7.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprMinor_Sheet1.Columns.Get(3).CellType = DateTimeCellType7
        Me.sprMinor_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMinor_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMinor_Sheet1.Columns.Get(3).Label = "Date of admission to benefits "
        Me.sprMinor_Sheet1.Columns.Get(3).Locked = False
        Me.sprMinor_Sheet1.Columns.Get(3).Width = 120.0!
        DateTimeCellType8.Calendar = CType(resources.GetObject("DateTimeCellType2.Calendar"), System.Globalization.Calendar)
        DateTimeCellType8.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType8.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType8.DateDefault = New Date(2015, 4, 11, 10, 30, 42, 0)
        DateTimeCellType8.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType8.TimeDefault = New Date(2015, 4, 11, 10, 30, 42, 0)
        DateTimeCellType8.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprMinor_Sheet1.Columns.Get(4).CellType = DateTimeCellType8
        Me.sprMinor_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprMinor_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMinor_Sheet1.Columns.Get(4).Label = "Date when he/she will attain majority"
        Me.sprMinor_Sheet1.Columns.Get(4).Locked = False
        Me.sprMinor_Sheet1.Columns.Get(4).Width = 124.0!
        Me.sprMinor_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.White
        Me.sprMinor_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprMinor_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprMinor_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprMinor_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMinor_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprMinor_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprMinor_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprMinor_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 918)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(437, 16)
        Me.Label17.TabIndex = 599
        Me.Label17.Text = "(h)  In case there are any minors admitted to the benefits of partnerships :-"
        '
        'txtParagraphNo
        '
        Me.txtParagraphNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtParagraphNo.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParagraphNo.Location = New System.Drawing.Point(112, 1132)
        Me.txtParagraphNo.Name = "txtParagraphNo"
        Me.txtParagraphNo.Size = New System.Drawing.Size(237, 21)
        Me.txtParagraphNo.TabIndex = 8
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(14, 1099)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(750, 16)
        Me.Label15.TabIndex = 597
        Me.Label15.Text = "We are sending the prescribed registration fee by cash/money order. We the above " & _
    "named, solemnly affirm that what is stated"
        '
        'txtProvision
        '
        Me.txtProvision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProvision.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProvision.Location = New System.Drawing.Point(440, 834)
        Me.txtProvision.Multiline = True
        Me.txtProvision.Name = "txtProvision"
        Me.txtProvision.Size = New System.Drawing.Size(335, 77)
        Me.txtProvision.TabIndex = 7
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 831)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(381, 80)
        Me.Label16.TabIndex = 595
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'sprPartners
        '
        Me.sprPartners.About = "3.0.2004.2005"
        Me.sprPartners.AccessibleDescription = "sprPartners, Sheet1, Row 0, Column 0, "
        Me.sprPartners.BackColor = System.Drawing.Color.Transparent
        Me.sprPartners.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprPartners.Location = New System.Drawing.Point(12, 302)
        Me.sprPartners.Name = "sprPartners"
        Me.sprPartners.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprPartners.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprPartners_Sheet1})
        Me.sprPartners.Size = New System.Drawing.Size(745, 520)
        Me.sprPartners.TabIndex = 593
        TipAppearance14.BackColor = System.Drawing.SystemColors.Info
        TipAppearance14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance14.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprPartners.TextTipAppearance = TipAppearance14
        '
        'sprPartners_Sheet1
        '
        Me.sprPartners_Sheet1.Reset()
        Me.sprPartners_Sheet1.SheetName = "Sheet1"
        Me.sprPartners_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprPartners_Sheet1.ColumnCount = 3
        Me.sprPartners_Sheet1.RowCount = 20
        Me.sprPartners_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "ID"
        Me.sprPartners_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "(e) Name in full and permanent address (reidential) of all partner"
        Me.sprPartners_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "(f) Date on which each partner join the Firm"
        Me.sprPartners_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPartners_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprPartners_Sheet1.ColumnHeader.Rows.Get(0).Height = 31.0!
        NumberCellType8.DecimalPlaces = 0
        NumberCellType8.MaximumValue = 10000000.0R
        NumberCellType8.MinimumValue = -10000000.0R
        Me.sprPartners_Sheet1.Columns.Get(0).CellType = NumberCellType8
        Me.sprPartners_Sheet1.Columns.Get(0).Label = "ID"
        Me.sprPartners_Sheet1.Columns.Get(0).Locked = True
        Me.sprPartners_Sheet1.Columns.Get(0).Visible = False
        TextCellType12.MaxLength = 0
        TextCellType12.Multiline = True
        TextCellType12.WordWrap = True
        Me.sprPartners_Sheet1.Columns.Get(1).CellType = TextCellType12
        Me.sprPartners_Sheet1.Columns.Get(1).Label = "(e) Name in full and permanent address (reidential) of all partner"
        Me.sprPartners_Sheet1.Columns.Get(1).Width = 557.0!
        DateTimeCellType9.Calendar = CType(resources.GetObject("DateTimeCellType3.Calendar"), System.Globalization.Calendar)
        DateTimeCellType9.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DateTimeCellType9.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        DateTimeCellType9.DateDefault = New Date(2015, 4, 11, 10, 38, 23, 0)
        DateTimeCellType9.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        DateTimeCellType9.TimeDefault = New Date(2015, 4, 11, 10, 38, 23, 0)
        DateTimeCellType9.UserDefinedFormat = "dd/MM/yyyy"
        Me.sprPartners_Sheet1.Columns.Get(2).CellType = DateTimeCellType9
        Me.sprPartners_Sheet1.Columns.Get(2).Label = "(f) Date on which each partner join the Firm"
        Me.sprPartners_Sheet1.Columns.Get(2).Width = 125.0!
        Me.sprPartners_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprPartners_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprPartners_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPartners_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprPartners_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprPartners_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprPartners_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtOtherPlace
        '
        Me.txtOtherPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOtherPlace.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherPlace.Location = New System.Drawing.Point(283, 237)
        Me.txtOtherPlace.Multiline = True
        Me.txtOtherPlace.Name = "txtOtherPlace"
        Me.txtOtherPlace.Size = New System.Drawing.Size(485, 41)
        Me.txtOtherPlace.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(5, 237)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(279, 32)
        Me.Label14.TabIndex = 591
        Me.Label14.Text = "(d)  Names of any other places where the Firm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       carries on " & _
    "business in the above name."
        '
        'txtFirmPlace3
        '
        Me.txtFirmPlace3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirmPlace3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirmPlace3.Location = New System.Drawing.Point(283, 187)
        Me.txtFirmPlace3.Name = "txtFirmPlace3"
        Me.txtFirmPlace3.Size = New System.Drawing.Size(485, 21)
        Me.txtFirmPlace3.TabIndex = 4
        '
        'txtFirmPlace4
        '
        Me.txtFirmPlace4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirmPlace4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirmPlace4.Location = New System.Drawing.Point(283, 211)
        Me.txtFirmPlace4.Name = "txtFirmPlace4"
        Me.txtFirmPlace4.Size = New System.Drawing.Size(485, 21)
        Me.txtFirmPlace4.TabIndex = 5
        '
        'txtFirmPlace1
        '
        Me.txtFirmPlace1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirmPlace1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirmPlace1.Location = New System.Drawing.Point(283, 139)
        Me.txtFirmPlace1.Name = "txtFirmPlace1"
        Me.txtFirmPlace1.Size = New System.Drawing.Size(485, 21)
        Me.txtFirmPlace1.TabIndex = 2
        '
        'txtFirmPlace2
        '
        Me.txtFirmPlace2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirmPlace2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirmPlace2.Location = New System.Drawing.Point(283, 163)
        Me.txtFirmPlace2.Name = "txtFirmPlace2"
        Me.txtFirmPlace2.Size = New System.Drawing.Size(485, 21)
        Me.txtFirmPlace2.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(5, 141)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(253, 16)
        Me.Label13.TabIndex = 585
        Me.Label13.Text = "(c)  Principal place of business of the Firm"
        '
        'txtFirmNature
        '
        Me.txtFirmNature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirmNature.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirmNature.Location = New System.Drawing.Point(283, 92)
        Me.txtFirmNature.Multiline = True
        Me.txtFirmNature.Name = "txtFirmNature"
        Me.txtFirmNature.Size = New System.Drawing.Size(485, 41)
        Me.txtFirmNature.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(5, 94)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(179, 16)
        Me.Label12.TabIndex = 583
        Me.Label12.Text = "(b)  Nature of business of firm"
        '
        'txtFirmName
        '
        Me.txtFirmName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirmName.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirmName.Location = New System.Drawing.Point(283, 45)
        Me.txtFirmName.Multiline = True
        Me.txtFirmName.Name = "txtFirmName"
        Me.txtFirmName.Size = New System.Drawing.Size(485, 44)
        Me.txtFirmName.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 16)
        Me.Label9.TabIndex = 578
        Me.Label9.Text = "(a)  Firm Name"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(21, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(412, 16)
        Me.Label8.TabIndex = 577
        Me.Label8.Text = "particulars pursuant to section 58 of the Indian Partnership Act, 1932 :-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(80, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(683, 16)
        Me.Label3.TabIndex = 576
        Me.Label3.Text = "We, the undersignd, being partners, hereby apply for registration as a firm and f" & _
    "or that purpose supply the following "
        '
        'frmRegistrationOfFirm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(817, 785)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRegistrationOfFirm"
        Me.Text = "Form ""A"" Registration of Firm"
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        CType(Me.sprMinor,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.sprMinor_Sheet1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.sprPartners,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.sprPartners_Sheet1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents txtRegistrationDate As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtRegistrationNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFirmPlace1 As System.Windows.Forms.TextBox
    Friend WithEvents txtFirmPlace2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtFirmNature As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtFirmName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFirmPlace3 As System.Windows.Forms.TextBox
    Friend WithEvents txtFirmPlace4 As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents sprPartners As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprPartners_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtParagraphNo As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtProvision As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents sprMinor As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMinor_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtName5 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtName4 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtName3 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtName2 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtMonth As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtDay As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtWitnessAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtWitnessDesignation As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtWitnessName As System.Windows.Forms.TextBox
    Friend WithEvents txtWitnessAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
End Class
