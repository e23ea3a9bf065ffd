<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm10CCC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm10CCC))
        Me.Panel1 = New System.Windows.Forms.Panel()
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
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtAY = New System.Windows.Forms.MaskedTextBox()
        Me.txtAnnexureAY = New System.Windows.Forms.MaskedTextBox()
        Me.txtCurrentDate = New System.Windows.Forms.MaskedTextBox()
        Me.txtCAName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtTransferredAmt = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtBalanceAmt = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtPYAmt = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtReserveAccAmt = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtHousingAmt = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtBussPY = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtAnnexureName = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboCAName = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtDeductionAmt = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtPY = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.lblAY = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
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
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(992, 69)
        Me.Panel1.TabIndex = 102
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Location = New System.Drawing.Point(216, 3)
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
        Me.GroupBox4.Location = New System.Drawing.Point(3, 22)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(131, 39)
        Me.GroupBox4.TabIndex = 122
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(97, 13)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(27, 21)
        Me.txtTop.TabIndex = 1
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(30, 13)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(28, 21)
        Me.txtLeft.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(65, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Top"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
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
        Me.btnPrint.Location = New System.Drawing.Point(732, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(64, 25)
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
        Me.btnClose.Location = New System.Drawing.Point(800, 3)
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
        Me.Label3.Location = New System.Drawing.Point(326, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 16)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "[ See rule 18BBE ]"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(312, 1)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(143, 20)
        Me.Label106.TabIndex = 110
        Me.Label106.Text = "Form No. 10CCC"
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Transparent
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPreview.Location = New System.Drawing.Point(656, 3)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 25)
        Me.btnPreview.TabIndex = 114
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(1, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 16)
        Me.Label8.TabIndex = 99
        Me.Label8.Text = "Assessment &Year"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(193, 45)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(480, 15)
        Me.Label45.TabIndex = 112
        Me.Label45.Text = "Certificate under sub-rule (3) of rule 18BBE of the Income-tax Rules, 1962"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(588, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 25)
        Me.btnSave.TabIndex = 113
        Me.btnSave.Text = "&Save "
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtAY)
        Me.Panel2.Controls.Add(Me.txtAnnexureAY)
        Me.Panel2.Controls.Add(Me.txtCurrentDate)
        Me.Panel2.Controls.Add(Me.txtCAName)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtRemark)
        Me.Panel2.Controls.Add(Me.Label62)
        Me.Panel2.Controls.Add(Me.txtTransferredAmt)
        Me.Panel2.Controls.Add(Me.Label61)
        Me.Panel2.Controls.Add(Me.Label60)
        Me.Panel2.Controls.Add(Me.Label59)
        Me.Panel2.Controls.Add(Me.txtBalanceAmt)
        Me.Panel2.Controls.Add(Me.Label57)
        Me.Panel2.Controls.Add(Me.Label58)
        Me.Panel2.Controls.Add(Me.txtPYAmt)
        Me.Panel2.Controls.Add(Me.Label56)
        Me.Panel2.Controls.Add(Me.Label55)
        Me.Panel2.Controls.Add(Me.txtReserveAccAmt)
        Me.Panel2.Controls.Add(Me.Label54)
        Me.Panel2.Controls.Add(Me.Label53)
        Me.Panel2.Controls.Add(Me.Label52)
        Me.Panel2.Controls.Add(Me.txtHousingAmt)
        Me.Panel2.Controls.Add(Me.Label51)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Controls.Add(Me.txtBussPY)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.txtAnnexureName)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.cboCAName)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.txtDeductionAmt)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.txtPY)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Label43)
        Me.Panel2.Controls.Add(Me.txtAddress)
        Me.Panel2.Controls.Add(Me.txtName)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 69)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(992, 644)
        Me.Panel2.TabIndex = 0
        '
        'txtAY
        '
        Me.txtAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAY.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAY.Location = New System.Drawing.Point(31, 131)
        Me.txtAY.Mask = "####-####"
        Me.txtAY.Name = "txtAY"
        Me.txtAY.Size = New System.Drawing.Size(109, 22)
        Me.txtAY.TabIndex = 583
        '
        'txtAnnexureAY
        '
        Me.txtAnnexureAY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexureAY.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexureAY.Location = New System.Drawing.Point(172, 384)
        Me.txtAnnexureAY.Mask = "####-####"
        Me.txtAnnexureAY.Name = "txtAnnexureAY"
        Me.txtAnnexureAY.Size = New System.Drawing.Size(109, 22)
        Me.txtAnnexureAY.TabIndex = 582
        '
        'txtCurrentDate
        '
        Me.txtCurrentDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCurrentDate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrentDate.Location = New System.Drawing.Point(51, 224)
        Me.txtCurrentDate.Mask = "##/##/####"
        Me.txtCurrentDate.Name = "txtCurrentDate"
        Me.txtCurrentDate.Size = New System.Drawing.Size(109, 22)
        Me.txtCurrentDate.TabIndex = 581
        '
        'txtCAName
        '
        Me.txtCAName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAName.Location = New System.Drawing.Point(528, 627)
        Me.txtCAName.Name = "txtCAName"
        Me.txtCAName.Size = New System.Drawing.Size(311, 22)
        Me.txtCAName.TabIndex = 580
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(444, 628)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 15)
        Me.Label5.TabIndex = 579
        Me.Label5.Text = "CA Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(694, 611)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 15)
        Me.Label4.TabIndex = 578
        Me.Label4.Text = "Signed Accountant"
        '
        'txtRemark
        '
        Me.txtRemark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemark.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark.Location = New System.Drawing.Point(104, 586)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(735, 25)
        Me.txtRemark.TabIndex = 15
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(8, 588)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(79, 16)
        Me.Label62.TabIndex = 577
        Me.Label62.Text = "8.  Remarks"
        '
        'txtTransferredAmt
        '
        Me.txtTransferredAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTransferredAmt.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTransferredAmt.Location = New System.Drawing.Point(708, 551)
        Me.txtTransferredAmt.Name = "txtTransferredAmt"
        Me.txtTransferredAmt.Size = New System.Drawing.Size(131, 22)
        Me.txtTransferredAmt.TabIndex = 14
        Me.txtTransferredAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(678, 551)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(28, 16)
        Me.Label61.TabIndex = 575
        Me.Label61.Text = "Rs."
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(31, 604)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(0, 15)
        Me.Label60.TabIndex = 574
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(8, 551)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(664, 32)
        Me.Label59.TabIndex = 573
        Me.Label59.Text = "7.  Amount credited to reserve account which has not been utilised for more than " & _
    "three years following the year in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     which such amount was transferred t" & _
    "o the Reserve Account"
        '
        'txtBalanceAmt
        '
        Me.txtBalanceAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBalanceAmt.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBalanceAmt.Location = New System.Drawing.Point(708, 525)
        Me.txtBalanceAmt.Name = "txtBalanceAmt"
        Me.txtBalanceAmt.Size = New System.Drawing.Size(131, 22)
        Me.txtBalanceAmt.TabIndex = 13
        Me.txtBalanceAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(678, 524)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(28, 16)
        Me.Label57.TabIndex = 571
        Me.Label57.Text = "Rs."
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(9, 524)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(254, 16)
        Me.Label58.TabIndex = 570
        Me.Label58.Text = "6.  Balance amount in the reserve account"
        '
        'txtPYAmt
        '
        Me.txtPYAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPYAmt.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPYAmt.Location = New System.Drawing.Point(708, 499)
        Me.txtPYAmt.Name = "txtPYAmt"
        Me.txtPYAmt.Size = New System.Drawing.Size(131, 22)
        Me.txtPYAmt.TabIndex = 12
        Me.txtPYAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(678, 500)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(28, 16)
        Me.Label56.TabIndex = 568
        Me.Label56.Text = "Rs."
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(9, 500)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(583, 16)
        Me.Label55.TabIndex = 567
        Me.Label55.Text = "5.  Amount utilised during the previous year for highway project and debited to t" & _
    "he reserve account"
        '
        'txtReserveAccAmt
        '
        Me.txtReserveAccAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReserveAccAmt.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReserveAccAmt.Location = New System.Drawing.Point(708, 464)
        Me.txtReserveAccAmt.Name = "txtReserveAccAmt"
        Me.txtReserveAccAmt.Size = New System.Drawing.Size(131, 22)
        Me.txtReserveAccAmt.TabIndex = 11
        Me.txtReserveAccAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(678, 464)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(28, 16)
        Me.Label54.TabIndex = 565
        Me.Label54.Text = "Rs."
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(31, 472)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(0, 15)
        Me.Label53.TabIndex = 564
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(9, 464)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(644, 36)
        Me.Label52.TabIndex = 563
        Me.Label52.Text = "4.  Amount of profits out of (1) above, credited to reserve account to be utilise" & _
    "d for the purposes of highway" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      project as laid down in sub-section 6 of" & _
    " section 80-IA"
        '
        'txtHousingAmt
        '
        Me.txtHousingAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHousingAmt.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHousingAmt.Location = New System.Drawing.Point(708, 431)
        Me.txtHousingAmt.Name = "txtHousingAmt"
        Me.txtHousingAmt.Size = New System.Drawing.Size(131, 22)
        Me.txtHousingAmt.TabIndex = 10
        Me.txtHousingAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(678, 431)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(28, 16)
        Me.Label51.TabIndex = 561
        Me.Label51.Text = "Rs."
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(346, 410)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(307, 16)
        Me.Label49.TabIndex = 559
        Me.Label49.Text = "derived from business of housing or other activities"
        '
        'txtBussPY
        '
        Me.txtBussPY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBussPY.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBussPY.Location = New System.Drawing.Point(238, 409)
        Me.txtBussPY.Name = "txtBussPY"
        Me.txtBussPY.Size = New System.Drawing.Size(102, 22)
        Me.txtBussPY.TabIndex = 9
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(9, 410)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(223, 16)
        Me.Label48.TabIndex = 557
        Me.Label48.Text = "3.  Profits of the previous year ended"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(9, 385)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(128, 16)
        Me.Label47.TabIndex = 555
        Me.Label47.Text = "2.  Assessment year"
        '
        'txtAnnexureName
        '
        Me.txtAnnexureName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnnexureName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnexureName.Location = New System.Drawing.Point(172, 361)
        Me.txtAnnexureName.Name = "txtAnnexureName"
        Me.txtAnnexureName.Size = New System.Drawing.Size(667, 22)
        Me.txtAnnexureName.TabIndex = 7
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(9, 362)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(160, 16)
        Me.Label46.TabIndex = 553
        Me.Label46.Text = "1.  Name of the Assessee"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(300, 341)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(253, 16)
        Me.Label23.TabIndex = 552
        Me.Label23.Text = "section 80-IA 6 of the Income-tax Act, 1961"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(270, 324)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(323, 16)
        Me.Label24.TabIndex = 551
        Me.Label24.Text = "Details of deductions claimed by the assessee under"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(332, 306)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(178, 16)
        Me.Label25.TabIndex = 550
        Me.Label25.Text = "Annexure to Form 10CCC"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(43, 282)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(704, 30)
        Me.Label26.TabIndex = 549
        Me.Label26.Text = "3.  ***Where any of the matters stated in this report is answered in the negative" & _
    " or with a qualification, the certificate shall state the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      reasons therefore"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(43, 264)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(194, 15)
        Me.Label27.TabIndex = 548
        Me.Label27.Text = "2.  **Here give name and address."
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(43, 247)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(217, 15)
        Me.Label28.TabIndex = 547
        Me.Label28.Text = "1.  *Delete whichever is not applicable."
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(3, 247)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(39, 16)
        Me.Label29.TabIndex = 546
        Me.Label29.Text = "Notes"
        '
        'cboCAName
        '
        Me.cboCAName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCAName.FormattingEnabled = True
        Me.cboCAName.Location = New System.Drawing.Point(574, 224)
        Me.cboCAName.Name = "cboCAName"
        Me.cboCAName.Size = New System.Drawing.Size(265, 23)
        Me.cboCAName.TabIndex = 6
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(525, 226)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(43, 15)
        Me.Label30.TabIndex = 544
        Me.Label30.Text = "Name :"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(13, 224)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(38, 15)
        Me.Label31.TabIndex = 542
        Me.Label31.Text = "Date :"
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(7, 184)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(832, 40)
        Me.Label36.TabIndex = 126
        Me.Label36.Text = resources.GetString("Label36.Text")
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(28, 155)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(728, 16)
        Me.Label37.TabIndex = 125
        Me.Label37.Text = "sub-rule (1) of rule 18 BBE of the Income-tax Rules, 1962 read with sub-section 6" & _
    " of section 80-IA of the Income-tax Act, 1961."
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(332, 132)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(448, 16)
        Me.Label38.TabIndex = 124
        Me.Label38.Text = ", which has been worked out in accordance with the provisions contained in"
        '
        'txtDeductionAmt
        '
        Me.txtDeductionAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeductionAmt.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeductionAmt.Location = New System.Drawing.Point(183, 130)
        Me.txtDeductionAmt.Name = "txtDeductionAmt"
        Me.txtDeductionAmt.Size = New System.Drawing.Size(143, 22)
        Me.txtDeductionAmt.TabIndex = 4
        Me.txtDeductionAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(146, 132)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(41, 16)
        Me.Label39.TabIndex = 122
        Me.Label39.Text = "is Rs."
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(7, 112)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(832, 16)
        Me.Label40.TabIndex = 4
        Me.Label40.Text = "2.  *I/We certify that the deduction claimed by the assessee under section 80-IA " & _
    "of the Income-tax Act, 1961 in respect of the assessment year"
        '
        'txtPY
        '
        Me.txtPY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPY.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPY.Location = New System.Drawing.Point(292, 86)
        Me.txtPY.Name = "txtPY"
        Me.txtPY.Size = New System.Drawing.Size(116, 22)
        Me.txtPY.TabIndex = 2
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(604, 89)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(0, 15)
        Me.Label41.TabIndex = 118
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(604, 38)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(227, 16)
        Me.Label43.TabIndex = 116
        Me.Label43.Text = "(name and address of the assessee)"
        '
        'txtAddress
        '
        Me.txtAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(31, 38)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(567, 22)
        Me.txtAddress.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(429, 13)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(410, 22)
        Me.txtName.TabIndex = 0
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(7, 14)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(427, 16)
        Me.Label44.TabIndex = 113
        Me.Label44.Text = "1. *I/We have obtained all the information and explanations, from **M/s. "
        '
        'lblAY
        '
        Me.lblAY.AutoSize = True
        Me.lblAY.BackColor = System.Drawing.Color.Transparent
        Me.lblAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAY.Location = New System.Drawing.Point(121, 3)
        Me.lblAY.Name = "lblAY"
        Me.lblAY.Size = New System.Drawing.Size(77, 16)
        Me.lblAY.TabIndex = 655
        Me.lblAY.Text = "2014-2015"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(856, 16)
        Me.Label6.TabIndex = 584
        Me.Label6.Text = "relating to the housing or other activities which are integral part of a highway " & _
    "project referred to in  sub-section 6 of section 80-IA, carried on by the "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(274, 16)
        Me.Label7.TabIndex = 585
        Me.Label7.Text = "assessee during the previous year ended on"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(28, 431)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(625, 33)
        Me.Label9.TabIndex = 586
        Me.Label9.Text = "which are integral part of a highway project referred to in sub-section (6) of se" & _
    "ction 80-IA, computed in accordance with sub-rule (1) of rule 18BBE"
        '
        'frmForm10CCC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(992, 713)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmForm10CCC"
        Me.Text = "Form No. 10CCC"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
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
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txtTransferredAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents txtBalanceAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtPYAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtReserveAccAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtHousingAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtBussPY As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtAnnexureName As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cboCAName As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtDeductionAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtPY As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCAName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents txtAnnexureAY As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtCurrentDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtAY As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblAY As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
