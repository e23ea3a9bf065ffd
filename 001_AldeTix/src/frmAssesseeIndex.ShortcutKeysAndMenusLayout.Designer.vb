Partial Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssesseeIndex))
        Me.lblAltF9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAltF9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAltF9.Location = New System.Drawing.Point(443, 53)
        Me.lblAltF9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAltF9.Name = "lblAltF9"
        Me.lblAltF9.Size = New System.Drawing.Size(39, 24)
        Me.lblAltF9.TabIndex = 8
        Me.lblAltF9.Text = "F9"
        Me.lblAltF9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAltF8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAltF8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAltF8.Location = New System.Drawing.Point(225, 53)
        Me.lblAltF8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAltF8.Name = "lblAltF8"
        Me.lblAltF8.Size = New System.Drawing.Size(39, 24)
        Me.lblAltF8.TabIndex = 7
        Me.lblAltF8.Text = "F8"
        Me.lblAltF8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAltF7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAltF7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAltF7.Location = New System.Drawing.Point(7, 53)
        Me.lblAltF7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAltF7.Name = "lblAltF7"
        Me.lblAltF7.Size = New System.Drawing.Size(39, 24)
        Me.lblAltF7.TabIndex = 6
        Me.lblAltF7.Text = "F7"
        Me.lblAltF7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAltF6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAltF6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAltF6.Location = New System.Drawing.Point(1095, 20)
        Me.lblAltF6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAltF6.Name = "lblAltF6"
        Me.lblAltF6.Size = New System.Drawing.Size(39, 24)
        Me.lblAltF6.TabIndex = 5
        Me.lblAltF6.Text = "F6"
        Me.lblAltF6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAltF5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAltF5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAltF5.Location = New System.Drawing.Point(880, 20)
        Me.lblAltF5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAltF5.Name = "lblAltF5"
        Me.lblAltF5.Size = New System.Drawing.Size(39, 24)
        Me.lblAltF5.TabIndex = 4
        Me.lblAltF5.Text = "F5"
        Me.lblAltF5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAltF4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAltF4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAltF4.Location = New System.Drawing.Point(655, 20)
        Me.lblAltF4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAltF4.Name = "lblAltF4"
        Me.lblAltF4.Size = New System.Drawing.Size(39, 24)
        Me.lblAltF4.TabIndex = 3
        Me.lblAltF4.Text = "F4"
        Me.lblAltF4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAltF3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAltF3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAltF3.Location = New System.Drawing.Point(443, 20)
        Me.lblAltF3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAltF3.Name = "lblAltF3"
        Me.lblAltF3.Size = New System.Drawing.Size(39, 24)
        Me.lblAltF3.TabIndex = 2
        Me.lblAltF3.Text = "F3"
        Me.lblAltF3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAltF2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAltF2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAltF2.Location = New System.Drawing.Point(225, 20)
        Me.lblAltF2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAltF2.Name = "lblAltF2"
        Me.lblAltF2.Size = New System.Drawing.Size(39, 24)
        Me.lblAltF2.TabIndex = 1
        Me.lblAltF2.Text = "F2"
        Me.lblAltF2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAltF1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAltF1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblAltF1.Location = New System.Drawing.Point(8, 20)
        Me.lblAltF1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAltF1.Name = "lblAltF1"
        Me.lblAltF1.Size = New System.Drawing.Size(39, 24)
        Me.lblAltF1.TabIndex = 0
        Me.lblAltF1.Text = "F1"
        Me.lblAltF1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpGovt
        '
        Me.grpGovt.BackColor = System.Drawing.Color.Transparent
        Me.grpGovt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpGovt.Controls.Add(Me.cboStateName)
        Me.grpGovt.Controls.Add(Me.Label192)
        Me.grpGovt.Controls.Add(Me.txtOtherName)
        Me.grpGovt.Controls.Add(Me.Label191)
        Me.grpGovt.Controls.Add(Me.cboMinistryName)
        Me.grpGovt.Controls.Add(Me.cboMinistryType)
        Me.grpGovt.Controls.Add(Me.Label189)
        Me.grpGovt.Controls.Add(Me.Label188)
        Me.grpGovt.Controls.Add(Me.txtAIN)
        Me.grpGovt.Controls.Add(Me.Label187)
        Me.grpGovt.Controls.Add(Me.txtDDORegNo)
        Me.grpGovt.Controls.Add(Me.Label186)
        Me.grpGovt.Controls.Add(Me.txtPAORegNo)
        Me.grpGovt.Controls.Add(Me.Label185)
        Me.grpGovt.Controls.Add(Me.txtDDOCode)
        Me.grpGovt.Controls.Add(Me.Label184)
        Me.grpGovt.Controls.Add(Me.txtPAOCode)
        Me.grpGovt.Controls.Add(Me.Label183)
        Me.grpGovt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpGovt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpGovt.Location = New System.Drawing.Point(952, 443)
        Me.grpGovt.Margin = New System.Windows.Forms.Padding(4)
        Me.grpGovt.Name = "grpGovt"
        Me.grpGovt.Padding = New System.Windows.Forms.Padding(4)
        Me.grpGovt.Size = New System.Drawing.Size(43, 36)
        Me.grpGovt.TabIndex = 60
        Me.grpGovt.TabStop = False
        Me.grpGovt.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(1143, 49)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(157, 17)
        Me.Label29.TabIndex = 23
        Me.Label29.Text = "About TaxPro e-TDS"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(928, 49)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(133, 17)
        Me.Label30.TabIndex = 22
        Me.Label30.Text = "Form 143 (27EQ)"
        '
        'grpNormal
        '
        Me.grpNormal.BackColor = System.Drawing.Color.Transparent
        Me.grpNormal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpNormal.Controls.Add(Me.Label29)
        Me.grpNormal.Controls.Add(Me.Label30)
        Me.grpNormal.Controls.Add(Me.Label31)
        Me.grpNormal.Controls.Add(Me.Label32)
        Me.grpNormal.Controls.Add(Me.Label33)
        Me.grpNormal.Controls.Add(Me.Label34)
        Me.grpNormal.Controls.Add(Me.Label35)
        Me.grpNormal.Controls.Add(Me.Label36)
        Me.grpNormal.Controls.Add(Me.Label37)
        Me.grpNormal.Controls.Add(Me.Label38)
        Me.grpNormal.Controls.Add(Me.Label39)
        Me.grpNormal.Controls.Add(Me.Label40)
        Me.grpNormal.Controls.Add(Me.lblF12)
        Me.grpNormal.Controls.Add(Me.lblF11)
        Me.grpNormal.Controls.Add(Me.lblF10)
        Me.grpNormal.Controls.Add(Me.lblF9)
        Me.grpNormal.Controls.Add(Me.lblF8)
        Me.grpNormal.Controls.Add(Me.lblF7)
        Me.grpNormal.Controls.Add(Me.lblF6)
        Me.grpNormal.Controls.Add(Me.lblF5)
        Me.grpNormal.Controls.Add(Me.lblF4)
        Me.grpNormal.Controls.Add(Me.lblF3)
        Me.grpNormal.Controls.Add(Me.lblF2)
        Me.grpNormal.Controls.Add(Me.lblF1)
        Me.grpNormal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpNormal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNormal.Location = New System.Drawing.Point(5, 785)
        Me.grpNormal.Margin = New System.Windows.Forms.Padding(4)
        Me.grpNormal.Name = "grpNormal"
        Me.grpNormal.Padding = New System.Windows.Forms.Padding(4)
        Me.grpNormal.Size = New System.Drawing.Size(1362, 86)
        Me.grpNormal.TabIndex = 40
        Me.grpNormal.TabStop = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(703, 49)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(133, 17)
        Me.Label31.TabIndex = 21
        Me.Label31.Text = "Form 141 (26QB)"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(491, 49)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(123, 17)
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "Form 140 (26Q)"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(273, 49)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(123, 17)
        Me.Label33.TabIndex = 19
        Me.Label33.Text = "Form 138 (24Q)"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(56, 49)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(123, 17)
        Me.Label34.TabIndex = 18
        Me.Label34.Text = "Form 137 (24G)"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(1143, 16)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(121, 17)
        Me.Label35.TabIndex = 17
        Me.Label35.Text = "Form 131 (16A)"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(928, 16)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(111, 17)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "Form 130 (16)"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(703, 16)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(101, 17)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "TDS Reports"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(491, 16)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(131, 17)
        Me.Label38.TabIndex = 14
        Me.Label38.Text = "Deductee Master"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(55, 16)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(84, 17)
        Me.Label39.TabIndex = 13
        Me.Label39.Text = "NSDL Link"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(272, 16)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(104, 17)
        Me.Label40.TabIndex = 12
        Me.Label40.Text = "TRACES Link"
        '
        'lblF12
        '
        Me.lblF12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblF12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblF12.Location = New System.Drawing.Point(1095, 44)
        Me.lblF12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF12.Name = "lblF12"
        Me.lblF12.Size = New System.Drawing.Size(39, 24)
        Me.lblF12.TabIndex = 11
        Me.lblF12.Text = "F12"
        Me.lblF12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblF11
        '
        Me.lblF11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblF11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblF11.Location = New System.Drawing.Point(880, 44)
        Me.lblF11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF11.Name = "lblF11"
        Me.lblF11.Size = New System.Drawing.Size(39, 24)
        Me.lblF11.TabIndex = 10
        Me.lblF11.Text = "F11"
        Me.lblF11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblF10
        '
        Me.lblF10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblF10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblF10.Location = New System.Drawing.Point(655, 44)
        Me.lblF10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF10.Name = "lblF10"
        Me.lblF10.Size = New System.Drawing.Size(39, 24)
        Me.lblF10.TabIndex = 9
        Me.lblF10.Text = "F10"
        Me.lblF10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblF9
        '
        Me.lblF9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblF9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblF9.Location = New System.Drawing.Point(443, 44)
        Me.lblF9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF9.Name = "lblF9"
        Me.lblF9.Size = New System.Drawing.Size(39, 24)
        Me.lblF9.TabIndex = 8
        Me.lblF9.Text = "F9"
        Me.lblF9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblF8
        '
        Me.lblF8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblF8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblF8.Location = New System.Drawing.Point(225, 44)
        Me.lblF8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF8.Name = "lblF8"
        Me.lblF8.Size = New System.Drawing.Size(39, 24)
        Me.lblF8.TabIndex = 7
        Me.lblF8.Text = "F8"
        Me.lblF8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblF7
        '
        Me.lblF7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblF7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblF7.Location = New System.Drawing.Point(7, 44)
        Me.lblF7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF7.Name = "lblF7"
        Me.lblF7.Size = New System.Drawing.Size(39, 24)
        Me.lblF7.TabIndex = 6
        Me.lblF7.Text = "F7"
        Me.lblF7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblF6
        '
        Me.lblF6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblF6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblF6.Location = New System.Drawing.Point(1095, 11)
        Me.lblF6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF6.Name = "lblF6"
        Me.lblF6.Size = New System.Drawing.Size(39, 24)
        Me.lblF6.TabIndex = 5
        Me.lblF6.Text = "F6"
        Me.lblF6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblF5
        '
        Me.lblF5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblF5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblF5.Location = New System.Drawing.Point(880, 11)
        Me.lblF5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF5.Name = "lblF5"
        Me.lblF5.Size = New System.Drawing.Size(39, 24)
        Me.lblF5.TabIndex = 4
        Me.lblF5.Text = "F5"
        Me.lblF5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblF4
        '
        Me.lblF4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblF4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblF4.Location = New System.Drawing.Point(655, 11)
        Me.lblF4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF4.Name = "lblF4"
        Me.lblF4.Size = New System.Drawing.Size(39, 24)
        Me.lblF4.TabIndex = 3
        Me.lblF4.Text = "F4"
        Me.lblF4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblF3
        '
        Me.lblF3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblF3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblF3.Location = New System.Drawing.Point(443, 11)
        Me.lblF3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF3.Name = "lblF3"
        Me.lblF3.Size = New System.Drawing.Size(39, 24)
        Me.lblF3.TabIndex = 2
        Me.lblF3.Text = "F3"
        Me.lblF3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblF2
        '
        Me.lblF2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblF2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblF2.Location = New System.Drawing.Point(225, 11)
        Me.lblF2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF2.Name = "lblF2"
        Me.lblF2.Size = New System.Drawing.Size(39, 24)
        Me.lblF2.TabIndex = 1
        Me.lblF2.Text = "F2"
        Me.lblF2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblF1
        '
        Me.lblF1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblF1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblF1.Location = New System.Drawing.Point(8, 11)
        Me.lblF1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF1.Name = "lblF1"
        Me.lblF1.Size = New System.Drawing.Size(39, 24)
        Me.lblF1.TabIndex = 0
        Me.lblF1.Text = "F1"
        Me.lblF1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCtlF2
        '
        Me.lblCtlF2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCtlF2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCtlF2.Location = New System.Drawing.Point(225, 20)
        Me.lblCtlF2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCtlF2.Name = "lblCtlF2"
        Me.lblCtlF2.Size = New System.Drawing.Size(39, 24)
        Me.lblCtlF2.TabIndex = 1
        Me.lblCtlF2.Text = "F2"
        Me.lblCtlF2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCtlF1
        '
        Me.lblCtlF1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCtlF1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCtlF1.Location = New System.Drawing.Point(8, 20)
        Me.lblCtlF1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCtlF1.Name = "lblCtlF1"
        Me.lblCtlF1.Size = New System.Drawing.Size(39, 24)
        Me.lblCtlF1.TabIndex = 0
        Me.lblCtlF1.Text = "F1"
        Me.lblCtlF1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCtlF4
        '
        Me.lblCtlF4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCtlF4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCtlF4.Location = New System.Drawing.Point(655, 20)
        Me.lblCtlF4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCtlF4.Name = "lblCtlF4"
        Me.lblCtlF4.Size = New System.Drawing.Size(39, 24)
        Me.lblCtlF4.TabIndex = 3
        Me.lblCtlF4.Text = "F4"
        Me.lblCtlF4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpSearch
        '
        Me.grpSearch.BackColor = System.Drawing.Color.Transparent
        Me.grpSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpSearch.Controls.Add(Me.picSearch)
        Me.grpSearch.Controls.Add(Me.txtSearch)
        Me.grpSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpSearch.Location = New System.Drawing.Point(5, 516)
        Me.grpSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.grpSearch.Name = "grpSearch"
        Me.grpSearch.Padding = New System.Windows.Forms.Padding(4)
        Me.grpSearch.Size = New System.Drawing.Size(443, 48)
        Me.grpSearch.TabIndex = 42
        Me.grpSearch.TabStop = False
        '
        'picSearch
        '
        Me.picSearch.BackgroundImage = My.Resources.Resources.Search4
        Me.picSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSearch.ContextMenuStrip = Me.ContextMenuStrip2
        Me.picSearch.Location = New System.Drawing.Point(377, 16)
        Me.picSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.picSearch.Name = "picSearch"
        Me.picSearch.Size = New System.Drawing.Size(50, 24)
        Me.picSearch.TabIndex = 12
        Me.picSearch.TabStop = False
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.BackgroundImage = CType(resources.GetObject("ContextMenuStrip2.BackgroundImage"), System.Drawing.Image)
        Me.ContextMenuStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchOnToolStripMenuItem, Me.ToolStripMenuItem2, Me.PANToolStripMenuItem, Me.TANToolStripMenuItem, Me.ToolStripMenuItem1, Me.OfficeNameToolStripMenuItem, Me.AddressToolStripMenuItem, Me.CityToolStripMenuItem, Me.FileNoToolStripMenuItem, Me.MobileNoToolStripMenuItem, Me.AadhaarNoToolStripMenuItem, Me.EmailToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(163, 274)
        '
        'SearchOnToolStripMenuItem
        '
        Me.SearchOnToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchOnToolStripMenuItem.Name = "SearchOnToolStripMenuItem"
        Me.SearchOnToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
        Me.SearchOnToolStripMenuItem.Text = "Search On"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(159, 6)
        '
        'PANToolStripMenuItem
        '
        Me.PANToolStripMenuItem.Name = "PANToolStripMenuItem"
        Me.PANToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
        Me.PANToolStripMenuItem.Text = "PAN"
        '
        'TANToolStripMenuItem
        '
        Me.TANToolStripMenuItem.Name = "TANToolStripMenuItem"
        Me.TANToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
        Me.TANToolStripMenuItem.Text = "TAN"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(162, 24)
        Me.ToolStripMenuItem1.Text = "Name"
        '
        'OfficeNameToolStripMenuItem
        '
        Me.OfficeNameToolStripMenuItem.Name = "OfficeNameToolStripMenuItem"
        Me.OfficeNameToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
        Me.OfficeNameToolStripMenuItem.Text = "Office Name"
        '
        'AddressToolStripMenuItem
        '
        Me.AddressToolStripMenuItem.Name = "AddressToolStripMenuItem"
        Me.AddressToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
        Me.AddressToolStripMenuItem.Text = "Address"
        '
        'CityToolStripMenuItem
        '
        Me.CityToolStripMenuItem.Name = "CityToolStripMenuItem"
        Me.CityToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
        Me.CityToolStripMenuItem.Text = "City"
        '
        'FileNoToolStripMenuItem
        '
        Me.FileNoToolStripMenuItem.Name = "FileNoToolStripMenuItem"
        Me.FileNoToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
        Me.FileNoToolStripMenuItem.Text = "File No"
        '
        'MobileNoToolStripMenuItem
        '
        Me.MobileNoToolStripMenuItem.Name = "MobileNoToolStripMenuItem"
        Me.MobileNoToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
        Me.MobileNoToolStripMenuItem.Text = "Mobile No"
        '
        'AadhaarNoToolStripMenuItem
        '
        Me.AadhaarNoToolStripMenuItem.Name = "AadhaarNoToolStripMenuItem"
        Me.AadhaarNoToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
        Me.AadhaarNoToolStripMenuItem.Text = "Aadhaar No"
        '
        'EmailToolStripMenuItem
        '
        Me.EmailToolStripMenuItem.Name = "EmailToolStripMenuItem"
        Me.EmailToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
        Me.EmailToolStripMenuItem.Text = "Email"
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Location = New System.Drawing.Point(9, 16)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(362, 22)
        Me.txtSearch.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtSearch, "Type the Text that you want to Search and Click on Search icon for Searching on P" &
                "AN,TAN,Name,Address..etc")
        '
        'grpBank
        '
        Me.grpBank.BackColor = System.Drawing.Color.Transparent
        Me.grpBank.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpBank.Controls.Add(Me.sprBank)
        Me.grpBank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpBank.Location = New System.Drawing.Point(963, 608)
        Me.grpBank.Margin = New System.Windows.Forms.Padding(4)
        Me.grpBank.Name = "grpBank"
        Me.grpBank.Padding = New System.Windows.Forms.Padding(4)
        Me.grpBank.Size = New System.Drawing.Size(32, 53)
        Me.grpBank.TabIndex = 58
        Me.grpBank.TabStop = False
        Me.grpBank.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(1143, 58)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(93, 17)
        Me.Label28.TabIndex = 23
        Me.Label28.Text = "TDS Report"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(928, 58)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(156, 17)
        Me.Label27.TabIndex = 22
        Me.Label27.Text = "Return Filing Details"
        '
        'grpCtl
        '
        Me.grpCtl.BackColor = System.Drawing.Color.Transparent
        Me.grpCtl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpCtl.Controls.Add(Me.Label28)
        Me.grpCtl.Controls.Add(Me.Label27)
        Me.grpCtl.Controls.Add(Me.Label26)
        Me.grpCtl.Controls.Add(Me.Label25)
        Me.grpCtl.Controls.Add(Me.Label24)
        Me.grpCtl.Controls.Add(Me.Label23)
        Me.grpCtl.Controls.Add(Me.Label22)
        Me.grpCtl.Controls.Add(Me.Label21)
        Me.grpCtl.Controls.Add(Me.Label20)
        Me.grpCtl.Controls.Add(Me.Label19)
        Me.grpCtl.Controls.Add(Me.Label18)
        Me.grpCtl.Controls.Add(Me.Label17)
        Me.grpCtl.Controls.Add(Me.lblCtlF12)
        Me.grpCtl.Controls.Add(Me.lblCtlF11)
        Me.grpCtl.Controls.Add(Me.lblCtlF10)
        Me.grpCtl.Controls.Add(Me.lblCtlF9)
        Me.grpCtl.Controls.Add(Me.lblCtlF8)
        Me.grpCtl.Controls.Add(Me.lblCtlF7)
        Me.grpCtl.Controls.Add(Me.lblCtlF6)
        Me.grpCtl.Controls.Add(Me.lblCtlF5)
        Me.grpCtl.Controls.Add(Me.lblCtlF4)
        Me.grpCtl.Controls.Add(Me.lblCtlF3)
        Me.grpCtl.Controls.Add(Me.lblCtlF2)
        Me.grpCtl.Controls.Add(Me.lblCtlF1)
        Me.grpCtl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpCtl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCtl.Location = New System.Drawing.Point(5, 775)
        Me.grpCtl.Margin = New System.Windows.Forms.Padding(4)
        Me.grpCtl.Name = "grpCtl"
        Me.grpCtl.Padding = New System.Windows.Forms.Padding(4)
        Me.grpCtl.Size = New System.Drawing.Size(1361, 85)
        Me.grpCtl.TabIndex = 39
        Me.grpCtl.TabStop = False
        Me.grpCtl.Text = "Ctrl +"
        Me.grpCtl.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(703, 58)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(164, 17)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "TDS Immovable Prop."
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(491, 58)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(38, 17)
        Me.Label25.TabIndex = 20
        Me.Label25.Text = "TCS"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(273, 58)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(155, 17)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "Non-Residance TDS"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(56, 58)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(125, 17)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Non-Salary TDS"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(1143, 25)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 17)
        Me.Label22.TabIndex = 17
        Me.Label22.Text = "Salary TDS"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(928, 25)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 17)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Assessee Index"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(703, 25)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(131, 17)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "Deductee Master"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(491, 25)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 17)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "NSDL Link"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(273, 25)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(104, 17)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "TRACES Link"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(56, 25)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(128, 17)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Help/User Guide"
        '
        'lblCtlF12
        '
        Me.lblCtlF12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCtlF12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCtlF12.Location = New System.Drawing.Point(1095, 53)
        Me.lblCtlF12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCtlF12.Name = "lblCtlF12"
        Me.lblCtlF12.Size = New System.Drawing.Size(39, 24)
        Me.lblCtlF12.TabIndex = 11
        Me.lblCtlF12.Text = "F12"
        Me.lblCtlF12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCtlF11
        '
        Me.lblCtlF11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCtlF11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCtlF11.Location = New System.Drawing.Point(880, 53)
        Me.lblCtlF11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCtlF11.Name = "lblCtlF11"
        Me.lblCtlF11.Size = New System.Drawing.Size(39, 24)
        Me.lblCtlF11.TabIndex = 10
        Me.lblCtlF11.Text = "F11"
        Me.lblCtlF11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCtlF10
        '
        Me.lblCtlF10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCtlF10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCtlF10.Location = New System.Drawing.Point(655, 53)
        Me.lblCtlF10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCtlF10.Name = "lblCtlF10"
        Me.lblCtlF10.Size = New System.Drawing.Size(39, 24)
        Me.lblCtlF10.TabIndex = 9
        Me.lblCtlF10.Text = "F10"
        Me.lblCtlF10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCtlF9
        '
        Me.lblCtlF9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCtlF9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCtlF9.Location = New System.Drawing.Point(443, 53)
        Me.lblCtlF9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCtlF9.Name = "lblCtlF9"
        Me.lblCtlF9.Size = New System.Drawing.Size(39, 24)
        Me.lblCtlF9.TabIndex = 8
        Me.lblCtlF9.Text = "F9"
        Me.lblCtlF9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCtlF8
        '
        Me.lblCtlF8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCtlF8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCtlF8.Location = New System.Drawing.Point(225, 53)
        Me.lblCtlF8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCtlF8.Name = "lblCtlF8"
        Me.lblCtlF8.Size = New System.Drawing.Size(39, 24)
        Me.lblCtlF8.TabIndex = 7
        Me.lblCtlF8.Text = "F8"
        Me.lblCtlF8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCtlF7
        '
        Me.lblCtlF7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCtlF7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCtlF7.Location = New System.Drawing.Point(7, 53)
        Me.lblCtlF7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCtlF7.Name = "lblCtlF7"
        Me.lblCtlF7.Size = New System.Drawing.Size(39, 24)
        Me.lblCtlF7.TabIndex = 6
        Me.lblCtlF7.Text = "F7"
        Me.lblCtlF7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCtlF6
        '
        Me.lblCtlF6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCtlF6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCtlF6.Location = New System.Drawing.Point(1095, 20)
        Me.lblCtlF6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCtlF6.Name = "lblCtlF6"
        Me.lblCtlF6.Size = New System.Drawing.Size(39, 24)
        Me.lblCtlF6.TabIndex = 5
        Me.lblCtlF6.Text = "F6"
        Me.lblCtlF6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCtlF5
        '
        Me.lblCtlF5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCtlF5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCtlF5.Location = New System.Drawing.Point(880, 20)
        Me.lblCtlF5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCtlF5.Name = "lblCtlF5"
        Me.lblCtlF5.Size = New System.Drawing.Size(39, 24)
        Me.lblCtlF5.TabIndex = 4
        Me.lblCtlF5.Text = "F5"
        Me.lblCtlF5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpIndex
        '
        Me.grpIndex.BackColor = System.Drawing.Color.Transparent
        Me.grpIndex.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpIndex.Controls.Add(Me.chkNoTAN)
        Me.grpIndex.Controls.Add(Me.btnRefreshGroup)
        Me.grpIndex.Controls.Add(Me.chkTAN)
        Me.grpIndex.Controls.Add(Me.lblNoOfAssessee)
        Me.grpIndex.Controls.Add(Me.lstList)
        Me.grpIndex.Controls.Add(Me.Label5)
        Me.grpIndex.Controls.Add(Me.cboCategory)
        Me.grpIndex.Controls.Add(Me.cboSubGroup)
        Me.grpIndex.Controls.Add(Me.Label3)
        Me.grpIndex.Controls.Add(Me.cboGroup)
        Me.grpIndex.Controls.Add(Me.Label2)
        Me.grpIndex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpIndex.Location = New System.Drawing.Point(7, 79)
        Me.grpIndex.Margin = New System.Windows.Forms.Padding(4)
        Me.grpIndex.Name = "grpIndex"
        Me.grpIndex.Padding = New System.Windows.Forms.Padding(4)
        Me.grpIndex.Size = New System.Drawing.Size(444, 436)
        Me.grpIndex.TabIndex = 37
        Me.grpIndex.TabStop = False
        Me.grpIndex.Text = "Assessee Index"
        '
        'chkNoTAN
        '
        Me.chkNoTAN.AutoSize = True
        Me.chkNoTAN.Location = New System.Drawing.Point(313, 69)
        Me.chkNoTAN.Margin = New System.Windows.Forms.Padding(4)
        Me.chkNoTAN.Name = "chkNoTAN"
        Me.chkNoTAN.Size = New System.Drawing.Size(97, 21)
        Me.chkNoTAN.TabIndex = 44
        Me.chkNoTAN.Text = "W/O TAN"
        Me.ToolTip1.SetToolTip(Me.chkNoTAN, "Shows the List Having Without TAN for the selected criterion")
        Me.chkNoTAN.UseVisualStyleBackColor = True
        '
        'btnRefreshGroup
        '
        Me.btnRefreshGroup.BackgroundImage = CType(resources.GetObject("btnRefreshGroup.BackgroundImage"), System.Drawing.Image)
        Me.btnRefreshGroup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRefreshGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefreshGroup.Location = New System.Drawing.Point(65, 31)
        Me.btnRefreshGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRefreshGroup.Name = "btnRefreshGroup"
        Me.btnRefreshGroup.Size = New System.Drawing.Size(28, 26)
        Me.btnRefreshGroup.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.btnRefreshGroup, "Reload Group List and Assessee List")
        Me.btnRefreshGroup.UseVisualStyleBackColor = True
        Me.btnRefreshGroup.Visible = False
        '
        'chkTAN
        '
        Me.chkTAN.AutoSize = True
        Me.chkTAN.Location = New System.Drawing.Point(233, 69)
        Me.chkTAN.Margin = New System.Windows.Forms.Padding(4)
        Me.chkTAN.Name = "chkTAN"
        Me.chkTAN.Size = New System.Drawing.Size(61, 21)
        Me.chkTAN.TabIndex = 18
        Me.chkTAN.Text = "TAN"
        Me.ToolTip1.SetToolTip(Me.chkTAN, "Shows the List Having TAN for the selected criterion")
        Me.chkTAN.UseVisualStyleBackColor = True
        '
        'lblNoOfAssessee
        '
        Me.lblNoOfAssessee.ForeColor = System.Drawing.Color.Navy
        Me.lblNoOfAssessee.Location = New System.Drawing.Point(5, 464)
        Me.lblNoOfAssessee.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNoOfAssessee.Name = "lblNoOfAssessee"
        Me.lblNoOfAssessee.Size = New System.Drawing.Size(419, 20)
        Me.lblNoOfAssessee.TabIndex = 17
        Me.lblNoOfAssessee.Visible = False
        '
        'lstList
        '
        Me.lstList.BackColor = System.Drawing.Color.White
        Me.lstList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lstList.ContextMenuStrip = Me.ContextMenuStrip3
        Me.lstList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstList.HideSelection = False
        Me.lstList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lstList.Location = New System.Drawing.Point(7, 96)
        Me.lstList.Margin = New System.Windows.Forms.Padding(4)
        Me.lstList.MultiSelect = False
        Me.lstList.Name = "lstList"
        Me.lstList.Size = New System.Drawing.Size(423, 317)
        Me.lstList.TabIndex = 8
        Me.lstList.UseCompatibleStateImageBehavior = False
        Me.lstList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Flag1"
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Flag2"
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Name"
        Me.ColumnHeader3.Width = 240
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Branch"
        Me.ColumnHeader4.Width = 100
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MarkSelectedAssesseeForSMSToolStripMenuItem, Me.RemoveSMSMarkForSelectedAssesseeToolStripMenuItem, Me.ImportMasterFromOldAccessDatabaseToolStripMenuItem, Me.ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem, Me.DeleteAllAssesseeFromTheDatabaseToolStripMenuItem, Me.SendSMSToSelectedAsssesseeToolStripMenuItem, Me.SendSMSToAllInListToolStripMenuItem, Me.TransferAssesseeToNewTaxProITToolStripMenuItem, Me.HideAssesseeToolStripMenuItem, Me.UnhideAssesseeToolStripMenuItem, Me.PANVerifyForSelectedAssesseeSingleToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(426, 296)
        '
        'MarkSelectedAssesseeForSMSToolStripMenuItem
        '
        Me.MarkSelectedAssesseeForSMSToolStripMenuItem.Name = "MarkSelectedAssesseeForSMSToolStripMenuItem"
        Me.MarkSelectedAssesseeForSMSToolStripMenuItem.Size = New System.Drawing.Size(425, 24)
        Me.MarkSelectedAssesseeForSMSToolStripMenuItem.Text = "Mark Selected Assessee for SMS"
        '
        'RemoveSMSMarkForSelectedAssesseeToolStripMenuItem
        '
        Me.RemoveSMSMarkForSelectedAssesseeToolStripMenuItem.Name = "RemoveSMSMarkForSelectedAssesseeToolStripMenuItem"
        Me.RemoveSMSMarkForSelectedAssesseeToolStripMenuItem.Size = New System.Drawing.Size(425, 24)
        Me.RemoveSMSMarkForSelectedAssesseeToolStripMenuItem.Text = "Remove SMS Mark for Selected Assessee"
        '
        'ImportMasterFromOldAccessDatabaseToolStripMenuItem
        '
        Me.ImportMasterFromOldAccessDatabaseToolStripMenuItem.Name = "ImportMasterFromOldAccessDatabaseToolStripMenuItem"
        Me.ImportMasterFromOldAccessDatabaseToolStripMenuItem.Size = New System.Drawing.Size(425, 24)
        Me.ImportMasterFromOldAccessDatabaseToolStripMenuItem.Text = "Import Master from Old Access Database"
        '
        'ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem
        '
        Me.ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem.Name = "ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem"
        Me.ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem.Size = New System.Drawing.Size(425, 24)
        Me.ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem.Text = "Import Selected Assessee from Old Access Database"
        '
        'DeleteAllAssesseeFromTheDatabaseToolStripMenuItem
        '
        Me.DeleteAllAssesseeFromTheDatabaseToolStripMenuItem.Name = "DeleteAllAssesseeFromTheDatabaseToolStripMenuItem"
        Me.DeleteAllAssesseeFromTheDatabaseToolStripMenuItem.Size = New System.Drawing.Size(425, 24)
        Me.DeleteAllAssesseeFromTheDatabaseToolStripMenuItem.Text = "Delete All Assessee from the Database"
        Me.DeleteAllAssesseeFromTheDatabaseToolStripMenuItem.Visible = False
        '
        'SendSMSToSelectedAsssesseeToolStripMenuItem
        '
        Me.SendSMSToSelectedAsssesseeToolStripMenuItem.Name = "SendSMSToSelectedAsssesseeToolStripMenuItem"
        Me.SendSMSToSelectedAsssesseeToolStripMenuItem.Size = New System.Drawing.Size(425, 24)
        Me.SendSMSToSelectedAsssesseeToolStripMenuItem.Text = "Send SMS to Selected Asssessee"
        '
        'SendSMSToAllInListToolStripMenuItem
        '
        Me.SendSMSToAllInListToolStripMenuItem.Name = "SendSMSToAllInListToolStripMenuItem"
        Me.SendSMSToAllInListToolStripMenuItem.Size = New System.Drawing.Size(425, 24)
        Me.SendSMSToAllInListToolStripMenuItem.Text = "Send SMS to All in List"
        '
        'TransferAssesseeToNewTaxProITToolStripMenuItem
        '
        Me.TransferAssesseeToNewTaxProITToolStripMenuItem.Name = "TransferAssesseeToNewTaxProITToolStripMenuItem"
        Me.TransferAssesseeToNewTaxProITToolStripMenuItem.Size = New System.Drawing.Size(425, 24)
        Me.TransferAssesseeToNewTaxProITToolStripMenuItem.Text = "Transfer Assessee To New TaxPro IT"
        '
        'HideAssesseeToolStripMenuItem
        '
        Me.HideAssesseeToolStripMenuItem.Name = "HideAssesseeToolStripMenuItem"
        Me.HideAssesseeToolStripMenuItem.Size = New System.Drawing.Size(425, 24)
        Me.HideAssesseeToolStripMenuItem.Text = "Hide Selected Assessee (Single)"
        '
        'UnhideAssesseeToolStripMenuItem
        '
        Me.UnhideAssesseeToolStripMenuItem.Name = "UnhideAssesseeToolStripMenuItem"
        Me.UnhideAssesseeToolStripMenuItem.Size = New System.Drawing.Size(425, 24)
        Me.UnhideAssesseeToolStripMenuItem.Text = "Unhide Assessee"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(236, 34)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Category"
        '
        'cboCategory
        '
        Me.cboCategory.BackColor = System.Drawing.Color.White
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Items.AddRange(New Object() {"All", "TDS", "TCS", "TDS-TCS", "AIR", "Other"})
        Me.cboCategory.Location = New System.Drawing.Point(316, 34)
        Me.cboCategory.Margin = New System.Windows.Forms.Padding(4)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(107, 25)
        Me.cboCategory.TabIndex = 6
        '
        'cboSubGroup
        '
        Me.cboSubGroup.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSubGroup.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSubGroup.BackColor = System.Drawing.Color.White
        Me.cboSubGroup.DropDownWidth = 300
        Me.cboSubGroup.FormattingEnabled = True
        Me.cboSubGroup.Location = New System.Drawing.Point(97, 66)
        Me.cboSubGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSubGroup.Name = "cboSubGroup"
        Me.cboSubGroup.Size = New System.Drawing.Size(129, 25)
        Me.cboSubGroup.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cboSubGroup, "Select Subgroup for Filter")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 69)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Sub Group"
        '
        'cboGroup
        '
        Me.cboGroup.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboGroup.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboGroup.BackColor = System.Drawing.Color.White
        Me.cboGroup.DropDownWidth = 300
        Me.cboGroup.FormattingEnabled = True
        Me.cboGroup.Location = New System.Drawing.Point(97, 34)
        Me.cboGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.cboGroup.Name = "cboGroup"
        Me.cboGroup.Size = New System.Drawing.Size(129, 25)
        Me.cboGroup.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cboGroup, "Select Group for Filter")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 34)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Group"
        '
        'grpCIT
        '
        Me.grpCIT.BackColor = System.Drawing.Color.Transparent
        Me.grpCIT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpCIT.Controls.Add(Me.Label205)
        Me.grpCIT.Controls.Add(Me.txtCITPincode)
        Me.grpCIT.Controls.Add(Me.txtCITCity)
        Me.grpCIT.Controls.Add(Me.Label204)
        Me.grpCIT.Controls.Add(Me.txtCITAddress)
        Me.grpCIT.Controls.Add(Me.Label203)
        Me.grpCIT.Controls.Add(Me.cboCITList)
        Me.grpCIT.Controls.Add(Me.Label202)
        Me.grpCIT.Controls.Add(Me.Label201)
        Me.grpCIT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpCIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCIT.Location = New System.Drawing.Point(941, 350)
        Me.grpCIT.Margin = New System.Windows.Forms.Padding(4)
        Me.grpCIT.Name = "grpCIT"
        Me.grpCIT.Padding = New System.Windows.Forms.Padding(4)
        Me.grpCIT.Size = New System.Drawing.Size(88, 43)
        Me.grpCIT.TabIndex = 62
        Me.grpCIT.TabStop = False
        Me.grpCIT.Visible = False
        '
        'cboResStatus
        '
        Me.cboResStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboResStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResStatus.DropDownWidth = 150
        Me.cboResStatus.FormattingEnabled = True
        Me.cboResStatus.Items.AddRange(New Object() {"Resident", "Non-Resident", "R-NOR"})
        Me.cboResStatus.Location = New System.Drawing.Point(741, 47)
        Me.cboResStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboResStatus.Name = "cboResStatus"
        Me.cboResStatus.Size = New System.Drawing.Size(146, 28)
        Me.cboResStatus.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cboResStatus, "Residential Status")
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.BackColor = System.Drawing.Color.Transparent
        Me.Label190.Location = New System.Drawing.Point(644, 21)
        Me.Label190.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(57, 20)
        Me.Label190.TabIndex = 4
        Me.Label190.Text = "Status"
        '
        'cboDeductorType
        '
        Me.cboDeductorType.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboDeductorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeductorType.DropDownWidth = 500
        Me.cboDeductorType.FormattingEnabled = True
        Me.cboDeductorType.Items.AddRange(New Object() {"Central Government", "State Government", "Statutory body (Central Govt.)", "Statutory body (State Govt.)", "Autonomous body (Central Govt.)", "Autonomous body (State Govt.)", "Local Authority (Central Govt.)", "Local Authority (State Govt.)", "Company", "Branch / Division of Company", "Association of Person (AOP)", "Association of Person (Trust)", "Artificial Juridical Person", "Body of Individuals", "Individual/HUF", "Firm"})
        Me.cboDeductorType.Location = New System.Drawing.Point(532, 47)
        Me.cboDeductorType.Margin = New System.Windows.Forms.Padding(4)
        Me.cboDeductorType.Name = "cboDeductorType"
        Me.cboDeductorType.Size = New System.Drawing.Size(107, 28)
        Me.cboDeductorType.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cboDeductorType, "Deductor Type")
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(401, 52)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(119, 20)
        Me.Label81.TabIndex = 8
        Me.Label81.Text = "Deductor Type"
        '
        'cboStatus
        '
        Me.cboStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.DropDownWidth = 300
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"Individual", "HUF", "Firm", "Professional Firm", "Unregistered Firm", "AOP", "AOP (Trusts)", "BOI", "Artificial Juridical Person", "Co-operative Society", "Public Company", "Private Company", "Local Authority", "Foreign Company", "Limited Liability Firm"})
        Me.cboStatus.Location = New System.Drawing.Point(741, 16)
        Me.cboStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.cboStatus.MaxDropDownItems = 20
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(146, 28)
        Me.cboStatus.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cboStatus, "Status of the Assessee")
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRemark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemark.Location = New System.Drawing.Point(140, 394)
        Me.txtRemark.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(749, 30)
        Me.txtRemark.TabIndex = 70
        Me.ToolTip1.SetToolTip(Me.txtRemark, "Remark for the Assessee")
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(11, 399)
        Me.Label110.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(67, 20)
        Me.Label110.TabIndex = 69
        Me.Label110.Text = "Remark"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(473, 334)
        Me.Label109.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(66, 20)
        Me.Label109.TabIndex = 63
        Me.Label109.Text = "File No."
        '
        'txtFileNo
        '
        Me.txtFileNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFileNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileNo.Location = New System.Drawing.Point(631, 332)
        Me.txtFileNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFileNo.Name = "txtFileNo"
        Me.txtFileNo.Size = New System.Drawing.Size(257, 26)
        Me.txtFileNo.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.txtFileNo, "File Number")
        '
        'txtAadhaarNo
        '
        Me.txtAadhaarNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAadhaarNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAadhaarNo.Location = New System.Drawing.Point(632, 108)
        Me.txtAadhaarNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAadhaarNo.MaxLength = 16
        Me.txtAadhaarNo.Name = "txtAadhaarNo"
        Me.txtAadhaarNo.Size = New System.Drawing.Size(257, 26)
        Me.txtAadhaarNo.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.txtAadhaarNo, "Aadhaar Card Number")
        '
        'lblAadhaar
        '
        Me.lblAadhaar.AutoSize = True
        Me.lblAadhaar.Location = New System.Drawing.Point(473, 112)
        Me.lblAadhaar.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAadhaar.Name = "lblAadhaar"
        Me.lblAadhaar.Size = New System.Drawing.Size(101, 20)
        Me.lblAadhaar.TabIndex = 18
        Me.lblAadhaar.Text = "Aadhaar No."
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(473, 363)
        Me.Label107.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(89, 20)
        Me.Label107.TabIndex = 67
        Me.Label107.Text = "Sub Group"
        '
        'cboSubGroupMain
        '
        Me.cboSubGroupMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboSubGroupMain.FormattingEnabled = True
        Me.cboSubGroupMain.Location = New System.Drawing.Point(631, 362)
        Me.cboSubGroupMain.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSubGroupMain.Name = "cboSubGroupMain"
        Me.cboSubGroupMain.Size = New System.Drawing.Size(258, 28)
        Me.cboSubGroupMain.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.cboSubGroupMain, "Subgroup Name")
        '
        'cboGroupMain
        '
        Me.cboGroupMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboGroupMain.FormattingEnabled = True
        Me.cboGroupMain.Location = New System.Drawing.Point(140, 362)
        Me.cboGroupMain.Margin = New System.Windows.Forms.Padding(4)
        Me.cboGroupMain.Name = "cboGroupMain"
        Me.cboGroupMain.Size = New System.Drawing.Size(245, 28)
        Me.cboGroupMain.TabIndex = 66
        Me.ToolTip1.SetToolTip(Me.cboGroupMain, "Group Name")
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(11, 368)
        Me.Label106.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(55, 20)
        Me.Label106.TabIndex = 65
        Me.Label106.Text = "Group"
        '
        'txtFAXNo
        '
        Me.txtFAXNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFAXNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFAXNo.Location = New System.Drawing.Point(631, 41)
        Me.txtFAXNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFAXNo.Name = "txtFAXNo"
        Me.txtFAXNo.Size = New System.Drawing.Size(246, 26)
        Me.txtFAXNo.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.txtFAXNo, "Fax Number")
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(469, 44)
    End Sub

End Class
