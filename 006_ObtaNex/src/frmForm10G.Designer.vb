<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm10G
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm10G))
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblFY = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtTop = New System.Windows.Forms.TextBox
        Me.txtLeft = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.lblAssesseeNo = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnPreview = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDesc2 = New System.Windows.Forms.TextBox
        Me.txtDesc1 = New System.Windows.Forms.TextBox
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtDesc3 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtDesc6 = New System.Windows.Forms.TextBox
        Me.txtDesc5 = New System.Windows.Forms.TextBox
        Me.txtDesc4 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtDesc7 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtDesc8 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtDesc9 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtDesc10 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtDesc14 = New System.Windows.Forms.TextBox
        Me.txtDesc13 = New System.Windows.Forms.TextBox
        Me.txtDesc11 = New System.Windows.Forms.TextBox
        Me.txtDesc12 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtDesc15 = New System.Windows.Forms.TextBox
        Me.txtDesc16 = New System.Windows.Forms.TextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtAckAddress2 = New System.Windows.Forms.TextBox
        Me.txtAckAddress1 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtDesignation = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.mskAckDate = New System.Windows.Forms.MaskedTextBox
        Me.Label101 = New System.Windows.Forms.Label
        Me.txtAckPlace = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.txtAckName = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtDesc25 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtDesc24 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtDesc19 = New System.Windows.Forms.TextBox
        Me.txtDesc23 = New System.Windows.Forms.TextBox
        Me.txtDesc22 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtDesc21 = New System.Windows.Forms.TextBox
        Me.txtDesc20 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtDesc18 = New System.Windows.Forms.TextBox
        Me.txtDesc17 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(364, 1)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(153, 22)
        Me.Label106.TabIndex = 110
        Me.Label106.Text = "FORM NO. 10 G"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(392, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 15)
        Me.Label3.TabIndex = 111
        Me.Label3.Text = "[ See rule 11 AA]"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblFY)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.lblAssesseeNo)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label106)
        Me.Panel1.Controls.Add(Me.btnPreview)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(911, 82)
        Me.Panel1.TabIndex = 104
        '
        'lblFY
        '
        Me.lblFY.AutoSize = True
        Me.lblFY.BackColor = System.Drawing.Color.Transparent
        Me.lblFY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFY.Location = New System.Drawing.Point(100, 5)
        Me.lblFY.Name = "lblFY"
        Me.lblFY.Size = New System.Drawing.Size(77, 16)
        Me.lblFY.TabIndex = 637
        Me.lblFY.Text = "2014-2015"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(3, 5)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(94, 16)
        Me.Label60.TabIndex = 636
        Me.Label60.Text = "Financial Year"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.txtTop)
        Me.GroupBox4.Controls.Add(Me.txtLeft)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(680, 34)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(173, 37)
        Me.GroupBox4.TabIndex = 635
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Margin (in mm)"
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTop.Location = New System.Drawing.Point(133, 13)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(36, 21)
        Me.txtTop.TabIndex = 1
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLeft.Location = New System.Drawing.Point(47, 13)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(35, 21)
        Me.txtLeft.TabIndex = 0
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(98, 15)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(26, 13)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "Top"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(12, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(25, 13)
        Me.Label40.TabIndex = 10
        Me.Label40.Text = "Left"
        '
        'lblAssesseeNo
        '
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssesseeNo.Location = New System.Drawing.Point(222, 1)
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.lblAssesseeNo.Size = New System.Drawing.Size(33, 15)
        Me.lblAssesseeNo.TabIndex = 634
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
        Me.btnPrint.Location = New System.Drawing.Point(720, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(63, 25)
        Me.btnPrint.TabIndex = 632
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
        Me.btnClose.Location = New System.Drawing.Point(789, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(63, 25)
        Me.btnClose.TabIndex = 633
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
        Me.btnPreview.Location = New System.Drawing.Point(642, 3)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(72, 25)
        Me.btnPreview.TabIndex = 631
        Me.btnPreview.Text = "&Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPreview.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(226, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(429, 37)
        Me.Label11.TabIndex = 549
        Me.Label11.Text = "Applicatoin for grant of approval or continuance thereof to institution or fund u" & _
            "nder sec 80G (5) (vi) of the Income Tax Act, 1961"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(575, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(61, 25)
        Me.btnSave.TabIndex = 630
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(332, 19)
        Me.Label10.TabIndex = 551
        Me.Label10.Text = "1. Name of the Institution/ fund in full  ( In Block Letters)"
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(436, 8)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(440, 22)
        Me.txtName.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(349, 19)
        Me.Label9.TabIndex = 553
        Me.Label9.Text = "2. Address of the Registered Office of the Institution/ Fund"
        '
        'txtAddress1
        '
        Me.txtAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress1.Location = New System.Drawing.Point(436, 33)
        Me.txtAddress1.Multiline = True
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(440, 51)
        Me.txtAddress1.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 89)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(360, 18)
        Me.Label8.TabIndex = 555
        Me.Label8.Text = "3. Legal status      [Please specify whether the institution / fund is:-"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(18, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(326, 20)
        Me.Label6.TabIndex = 556
        Me.Label6.Text = "(i)       constituted as Public Charitable Trust;"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(381, 51)
        Me.Label5.TabIndex = 558
        Me.Label5.Text = "(ii)       registered under the Societies Registration Act, 1860 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            (21 of 1860) or under any law corre" & _
            "sponding to that " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            Act in force in any  part of India;"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 203)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(351, 34)
        Me.Label4.TabIndex = 559
        Me.Label4.Text = "(iii)       registered under section 25 of the Companies Act, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "             1956  (1 of 1956);"
        '
        'txtDesc2
        '
        Me.txtDesc2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc2.Location = New System.Drawing.Point(436, 203)
        Me.txtDesc2.Multiline = True
        Me.txtDesc2.Name = "txtDesc2"
        Me.txtDesc2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc2.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc2.TabIndex = 6
        '
        'txtDesc1
        '
        Me.txtDesc1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc1.Location = New System.Drawing.Point(436, 155)
        Me.txtDesc1.Multiline = True
        Me.txtDesc1.Name = "txtDesc1"
        Me.txtDesc1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc1.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc1.TabIndex = 5
        '
        'txtDesc
        '
        Me.txtDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc.Location = New System.Drawing.Point(436, 111)
        Me.txtDesc.Multiline = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(18, 251)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(326, 20)
        Me.Label17.TabIndex = 565
        Me.Label17.Text = "(iv)       a University established by law;"
        '
        'txtDesc3
        '
        Me.txtDesc3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc3.Location = New System.Drawing.Point(436, 242)
        Me.txtDesc3.Multiline = True
        Me.txtDesc3.Name = "txtDesc3"
        Me.txtDesc3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc3.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc3.TabIndex = 7
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(18, 331)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(344, 38)
        Me.Label20.TabIndex = 568
        Me.Label20.Text = "(vi)      an institution wholly or partly finanaced by the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            Government or  a  loc" & _
            "al authority;"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(18, 365)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(362, 66)
        Me.Label19.TabIndex = 569
        Me.Label19.Text = resources.GetString("Label19.Text")
        '
        'txtDesc6
        '
        Me.txtDesc6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc6.Location = New System.Drawing.Point(436, 375)
        Me.txtDesc6.Multiline = True
        Me.txtDesc6.Name = "txtDesc6"
        Me.txtDesc6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc6.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc6.TabIndex = 10
        '
        'txtDesc5
        '
        Me.txtDesc5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc5.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc5.Location = New System.Drawing.Point(436, 331)
        Me.txtDesc5.Multiline = True
        Me.txtDesc5.Name = "txtDesc5"
        Me.txtDesc5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc5.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc5.TabIndex = 9
        '
        'txtDesc4
        '
        Me.txtDesc4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc4.Location = New System.Drawing.Point(436, 281)
        Me.txtDesc4.Multiline = True
        Me.txtDesc4.Name = "txtDesc4"
        Me.txtDesc4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc4.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc4.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(18, 430)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(371, 67)
        Me.Label18.TabIndex = 573
        Me.Label18.Text = resources.GetString("Label18.Text")
        '
        'txtDesc7
        '
        Me.txtDesc7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc7.Location = New System.Drawing.Point(436, 435)
        Me.txtDesc7.Multiline = True
        Me.txtDesc7.Name = "txtDesc7"
        Me.txtDesc7.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc7.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc7.TabIndex = 11
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(7, 497)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(404, 37)
        Me.Label33.TabIndex = 575
        Me.Label33.Text = "4. Objects of the institution/ fund and geographical area over which " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     its  activities" & _
            " are undertaken."
        '
        'txtDesc8
        '
        Me.txtDesc8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc8.Location = New System.Drawing.Point(436, 496)
        Me.txtDesc8.Multiline = True
        Me.txtDesc8.Name = "txtDesc8"
        Me.txtDesc8.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc8.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc8.TabIndex = 12
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(7, 542)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(419, 24)
        Me.Label32.TabIndex = 577
        Me.Label32.Text = "5. Name & addresses of trustees/ office bearers of the Institution or fund"
        '
        'txtDesc9
        '
        Me.txtDesc9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc9.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc9.Location = New System.Drawing.Point(436, 535)
        Me.txtDesc9.Multiline = True
        Me.txtDesc9.Name = "txtDesc9"
        Me.txtDesc9.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc9.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc9.TabIndex = 13
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(7, 575)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(419, 34)
        Me.Label31.TabIndex = 579
        Me.Label31.Text = "6.        (i)       If registered under secton 12A(a) of the Income Tax " & _
            " Act, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      the registration number and date of registra" & _
            "tion."
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(39, 613)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(380, 36)
        Me.Label30.TabIndex = 580
        Me.Label30.Text = "(ii)      If  notified under section 10(23) or under section 10(23c) " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "          of the  Income tax Act, " & _
            "the details thereof."
        '
        'txtDesc10
        '
        Me.txtDesc10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc10.Location = New System.Drawing.Point(436, 574)
        Me.txtDesc10.Multiline = True
        Me.txtDesc10.Name = "txtDesc10"
        Me.txtDesc10.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc10.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc10.TabIndex = 14
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(38, 648)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(380, 51)
        Me.Label29.TabIndex = 582
        Me.Label29.Text = "(iii)       If response to (i) and (ii) are negative, whether any" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            applicatio for th" & _
            "e same has been filed?  If yes, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            enclose a copy of the same."
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(6, 700)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(415, 36)
        Me.Label28.TabIndex = 583
        Me.Label28.Text = "7.        (a)       Period of last approval,  if any.  Please enclose a c" & _
            "opy " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                       of the approval, the details thereof. "
        '
        'txtDesc14
        '
        Me.txtDesc14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc14.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc14.Location = New System.Drawing.Point(436, 738)
        Me.txtDesc14.Multiline = True
        Me.txtDesc14.Name = "txtDesc14"
        Me.txtDesc14.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc14.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc14.TabIndex = 18
        '
        'txtDesc13
        '
        Me.txtDesc13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc13.Location = New System.Drawing.Point(436, 699)
        Me.txtDesc13.Multiline = True
        Me.txtDesc13.Name = "txtDesc13"
        Me.txtDesc13.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc13.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc13.TabIndex = 17
        '
        'txtDesc11
        '
        Me.txtDesc11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc11.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc11.Location = New System.Drawing.Point(436, 613)
        Me.txtDesc11.Multiline = True
        Me.txtDesc11.Name = "txtDesc11"
        Me.txtDesc11.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc11.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc11.TabIndex = 15
        '
        'txtDesc12
        '
        Me.txtDesc12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc12.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc12.Location = New System.Drawing.Point(436, 652)
        Me.txtDesc12.Multiline = True
        Me.txtDesc12.Name = "txtDesc12"
        Me.txtDesc12.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc12.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc12.TabIndex = 16
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 787)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(381, 21)
        Me.Label27.TabIndex = 588
        Me.Label27.Text = "8. Assessment particulars:-"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(38, 847)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(363, 35)
        Me.Label25.TabIndex = 590
        Me.Label25.Text = "(b)       Is the income exempt under section 10(22), 10(22A), " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            10(23), 10(23AA), 10(" & _
            "23C) or 11?"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(41, 736)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(361, 53)
        Me.Label24.TabIndex = 591
        Me.Label24.Text = "(b)       If any change in the aims and objects  and the rules " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "           and  regulations have been made" & _
            " since the last " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "           approval, the details thereof. "
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(39, 808)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(384, 37)
        Me.Label23.TabIndex = 592
        Me.Label23.Text = "(a)       Ward/ Circle where assessed and Permenant account " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            number/GIR number."
        '
        'txtDesc15
        '
        Me.txtDesc15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc15.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc15.Location = New System.Drawing.Point(436, 806)
        Me.txtDesc15.Multiline = True
        Me.txtDesc15.Name = "txtDesc15"
        Me.txtDesc15.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc15.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc15.TabIndex = 19
        '
        'txtDesc16
        '
        Me.txtDesc16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc16.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc16.Location = New System.Drawing.Point(436, 845)
        Me.txtDesc16.Multiline = True
        Me.txtDesc16.Name = "txtDesc16"
        Me.txtDesc16.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc16.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc16.TabIndex = 20
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.AutoSize = True
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Label41)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label39)
        Me.Panel3.Controls.Add(Me.txtAckAddress2)
        Me.Panel3.Controls.Add(Me.txtAckAddress1)
        Me.Panel3.Controls.Add(Me.Label38)
        Me.Panel3.Controls.Add(Me.txtDesignation)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.Label50)
        Me.Panel3.Controls.Add(Me.Label51)
        Me.Panel3.Controls.Add(Me.mskAckDate)
        Me.Panel3.Controls.Add(Me.Label101)
        Me.Panel3.Controls.Add(Me.txtAckPlace)
        Me.Panel3.Controls.Add(Me.Label102)
        Me.Panel3.Controls.Add(Me.txtAckName)
        Me.Panel3.Controls.Add(Me.Label36)
        Me.Panel3.Controls.Add(Me.txtDesc25)
        Me.Panel3.Controls.Add(Me.Label35)
        Me.Panel3.Controls.Add(Me.txtDesc24)
        Me.Panel3.Controls.Add(Me.Label34)
        Me.Panel3.Controls.Add(Me.txtDesc19)
        Me.Panel3.Controls.Add(Me.txtDesc23)
        Me.Panel3.Controls.Add(Me.txtDesc22)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.txtDesc21)
        Me.Panel3.Controls.Add(Me.txtDesc20)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.txtDesc18)
        Me.Panel3.Controls.Add(Me.txtDesc17)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.txtDesc16)
        Me.Panel3.Controls.Add(Me.txtDesc15)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Controls.Add(Me.txtDesc12)
        Me.Panel3.Controls.Add(Me.txtDesc11)
        Me.Panel3.Controls.Add(Me.txtDesc13)
        Me.Panel3.Controls.Add(Me.txtDesc14)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.txtDesc10)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.txtDesc9)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.txtDesc8)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Controls.Add(Me.txtDesc7)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.txtDesc4)
        Me.Panel3.Controls.Add(Me.txtDesc5)
        Me.Panel3.Controls.Add(Me.txtDesc6)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.txtDesc3)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.txtDesc)
        Me.Panel3.Controls.Add(Me.txtDesc1)
        Me.Panel3.Controls.Add(Me.txtDesc2)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.txtAddress1)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.txtName)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 82)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(911, 667)
        Me.Panel3.TabIndex = 565
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(19, 1443)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(838, 75)
        Me.Label41.TabIndex = 632
        Me.Label41.Text = resources.GetString("Label41.Text")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(19, 1422)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(44, 15)
        Me.Label21.TabIndex = 631
        Me.Label21.Text = "Notes"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 279)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(366, 52)
        Me.Label7.TabIndex = 630
        Me.Label7.Text = "(v)        any other educational institution recognised by the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "             Government or by any Un" & _
            "iversity established by law" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "             or affiliated to any University established by law;"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(19, 1527)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(437, 15)
        Me.Label39.TabIndex = 629
        Me.Label39.Text = "Encl:    1)  Audit Report Under Rule 19 of the Bombay Public Trust Rules, 1951."
        '
        'txtAckAddress2
        '
        Me.txtAckAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAckAddress2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAckAddress2.Location = New System.Drawing.Point(604, 1411)
        Me.txtAckAddress2.Name = "txtAckAddress2"
        Me.txtAckAddress2.Size = New System.Drawing.Size(244, 22)
        Me.txtAckAddress2.TabIndex = 35
        '
        'txtAckAddress1
        '
        Me.txtAckAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAckAddress1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAckAddress1.Location = New System.Drawing.Point(604, 1383)
        Me.txtAckAddress1.Name = "txtAckAddress1"
        Me.txtAckAddress1.Size = New System.Drawing.Size(244, 22)
        Me.txtAckAddress1.TabIndex = 34
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(523, 1386)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(65, 16)
        Me.Label38.TabIndex = 626
        Me.Label38.Text = "Address :"
        '
        'txtDesignation
        '
        Me.txtDesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesignation.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesignation.Location = New System.Drawing.Point(604, 1355)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(244, 22)
        Me.txtDesignation.TabIndex = 33
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(523, 1355)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(86, 16)
        Me.Label37.TabIndex = 624
        Me.Label37.Text = "Designation :"
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(602, 1343)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(230, 1)
        Me.Label50.TabIndex = 623
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(523, 1332)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(71, 16)
        Me.Label51.TabIndex = 622
        Me.Label51.Text = "Signature :"
        '
        'mskAckDate
        '
        Me.mskAckDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskAckDate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskAckDate.Location = New System.Drawing.Point(61, 1354)
        Me.mskAckDate.Mask = "##/##/####"
        Me.mskAckDate.Name = "mskAckDate"
        Me.mskAckDate.Size = New System.Drawing.Size(244, 22)
        Me.mskAckDate.TabIndex = 32
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(18, 1357)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(40, 16)
        Me.Label101.TabIndex = 620
        Me.Label101.Text = "Date:"
        '
        'txtAckPlace
        '
        Me.txtAckPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAckPlace.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAckPlace.Location = New System.Drawing.Point(61, 1330)
        Me.txtAckPlace.Name = "txtAckPlace"
        Me.txtAckPlace.Size = New System.Drawing.Size(244, 22)
        Me.txtAckPlace.TabIndex = 31
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(18, 1331)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(46, 16)
        Me.Label102.TabIndex = 618
        Me.Label102.Text = "Place:"
        '
        'txtAckName
        '
        Me.txtAckName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAckName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAckName.Location = New System.Drawing.Point(34, 1269)
        Me.txtAckName.Name = "txtAckName"
        Me.txtAckName.Size = New System.Drawing.Size(622, 22)
        Me.txtAckName.TabIndex = 30
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(19, 1271)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(788, 60)
        Me.Label36.TabIndex = 616
        Me.Label36.Text = resources.GetString("Label36.Text")
        '
        'txtDesc25
        '
        Me.txtDesc25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc25.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc25.Location = New System.Drawing.Point(436, 1191)
        Me.txtDesc25.Multiline = True
        Me.txtDesc25.Name = "txtDesc25"
        Me.txtDesc25.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc25.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc25.TabIndex = 29
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(11, 1186)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(424, 89)
        Me.Label35.TabIndex = 614
        Me.Label35.Text = resources.GetString("Label35.Text")
        '
        'txtDesc24
        '
        Me.txtDesc24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc24.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc24.Location = New System.Drawing.Point(436, 1137)
        Me.txtDesc24.Multiline = True
        Me.txtDesc24.Name = "txtDesc24"
        Me.txtDesc24.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc24.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc24.TabIndex = 28
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(9, 1134)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(406, 52)
        Me.Label34.TabIndex = 612
        Me.Label34.Text = "13. Details of shares, security or other property purchased by or on " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       behalf of  the trust " & _
            "from any interested person as specified in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       sub-section (3)  of  section 13."
        '
        'txtDesc19
        '
        Me.txtDesc19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc19.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc19.Location = New System.Drawing.Point(436, 946)
        Me.txtDesc19.Multiline = True
        Me.txtDesc19.Name = "txtDesc19"
        Me.txtDesc19.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc19.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc19.TabIndex = 23
        '
        'txtDesc23
        '
        Me.txtDesc23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc23.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc23.Location = New System.Drawing.Point(436, 1098)
        Me.txtDesc23.Multiline = True
        Me.txtDesc23.Name = "txtDesc23"
        Me.txtDesc23.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc23.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc23.TabIndex = 27
        '
        'txtDesc22
        '
        Me.txtDesc22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc22.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc22.Location = New System.Drawing.Point(436, 1073)
        Me.txtDesc22.Multiline = True
        Me.txtDesc22.Name = "txtDesc22"
        Me.txtDesc22.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc22.Size = New System.Drawing.Size(441, 24)
        Me.txtDesc22.TabIndex = 26
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(42, 1073)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(383, 22)
        Me.Label13.TabIndex = 608
        Me.Label13.Text = "(ii)      Is the business incidental to the attainment of its objects?"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(9, 1099)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(428, 38)
        Me.Label14.TabIndex = 607
        Me.Label14.Text = "12.  Details of nature, quantity and value of contributions (other than " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       cash) and the manner i" & _
            "n which such contributions have been utilised"
        '
        'txtDesc21
        '
        Me.txtDesc21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc21.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc21.Location = New System.Drawing.Point(436, 1034)
        Me.txtDesc21.Multiline = True
        Me.txtDesc21.Name = "txtDesc21"
        Me.txtDesc21.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc21.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc21.TabIndex = 25
        '
        'txtDesc20
        '
        Me.txtDesc20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc20.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc20.Location = New System.Drawing.Point(436, 995)
        Me.txtDesc20.Multiline = True
        Me.txtDesc20.Name = "txtDesc20"
        Me.txtDesc20.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc20.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc20.TabIndex = 24
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(42, 995)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(347, 35)
        Me.Label15.TabIndex = 604
        Me.Label15.Text = "(ii)       Whether any funds have not been invested in the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "             modes  specified  in s" & _
            "ecton 11(5)?"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(7, 1034)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(414, 36)
        Me.Label16.TabIndex = 603
        Me.Label16.Text = "11.       (i)       Is the institution / fund carrying on any business? If" & _
            " yes," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                       give  details."
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(6, 944)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(406, 50)
        Me.Label26.TabIndex = 602
        Me.Label26.Text = "10.       (i)       Details of modes in which the funds are invested or " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                      " & _
            " deposited,showing the nature, value and income " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                       from the i" & _
            "nvestment;"
        '
        'txtDesc18
        '
        Me.txtDesc18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc18.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc18.Location = New System.Drawing.Point(436, 923)
        Me.txtDesc18.Multiline = True
        Me.txtDesc18.Name = "txtDesc18"
        Me.txtDesc18.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc18.Size = New System.Drawing.Size(441, 22)
        Me.txtDesc18.TabIndex = 22
        '
        'txtDesc17
        '
        Me.txtDesc17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc17.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc17.Location = New System.Drawing.Point(436, 884)
        Me.txtDesc17.Multiline = True
        Me.txtDesc17.Name = "txtDesc17"
        Me.txtDesc17.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc17.Size = New System.Drawing.Size(441, 38)
        Me.txtDesc17.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(39, 884)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(357, 37)
        Me.Label2.TabIndex = 599
        Me.Label2.Text = "(c)       Whether any arrears of taxes are outstanding? If so," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "            give  reasons. "
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 923)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(415, 16)
        Me.Label12.TabIndex = 598
        Me.Label12.Text = "9. Amount accumulated for the purposes mentioned in item (4) above."
        '
        'frmForm10G
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(911, 749)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmForm10G"
        Me.Text = "Form No.10G"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDesc2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtDesc3 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDesc6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc4 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtDesc7 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtDesc8 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtDesc9 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtDesc10 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtDesc14 As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc13 As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc11 As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc12 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtDesc15 As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc16 As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtDesc19 As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc23 As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc22 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDesc21 As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc20 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtDesc18 As System.Windows.Forms.TextBox
    Friend WithEvents txtDesc17 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDesc25 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtDesc24 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtAckName As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtAckAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAckAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents mskAckDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents txtAckPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblAssesseeNo As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents lblFY As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
End Class
