<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegisterFreeLicense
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegisterFreeLicense))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskMobileNo = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnRegisterForFreeLicenseAndSendOTP = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOTP = New System.Windows.Forms.TextBox()
        Me.btnVerifyOTP = New System.Windows.Forms.Button()
        Me.btnExistingUser = New System.Windows.Forms.Button()
        Me.grpClientInfo = New System.Windows.Forms.GroupBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtClientPassword = New System.Windows.Forms.TextBox()
        Me.txtClientCity = New System.Windows.Forms.TextBox()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.grpClientInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(129, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(268, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "TaxPro e-TDS ( Free Version )"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(35, 89)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "e-Mail ID *"
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(171, 87)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(415, 26)
        Me.txtEmail.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(35, 128)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 18)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Mobile No.  *"
        '
        'mskMobileNo
        '
        Me.mskMobileNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskMobileNo.Location = New System.Drawing.Point(171, 123)
        Me.mskMobileNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskMobileNo.Mask = "##########"
        Me.mskMobileNo.Name = "mskMobileNo"
        Me.mskMobileNo.Size = New System.Drawing.Size(135, 26)
        Me.mskMobileNo.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(167, 160)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(330, 18)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "(OTP will be send on e-Mail ID and Mobile)"
        '
        'btnRegisterForFreeLicenseAndSendOTP
        '
        Me.btnRegisterForFreeLicenseAndSendOTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegisterForFreeLicenseAndSendOTP.Location = New System.Drawing.Point(315, 122)
        Me.btnRegisterForFreeLicenseAndSendOTP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnRegisterForFreeLicenseAndSendOTP.Name = "btnRegisterForFreeLicenseAndSendOTP"
        Me.btnRegisterForFreeLicenseAndSendOTP.Size = New System.Drawing.Size(272, 32)
        Me.btnRegisterForFreeLicenseAndSendOTP.TabIndex = 6
        Me.btnRegisterForFreeLicenseAndSendOTP.Text = "&Send OTP"
        Me.btnRegisterForFreeLicenseAndSendOTP.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(35, 201)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 18)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Enter OTP"
        '
        'txtOTP
        '
        Me.txtOTP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOTP.Location = New System.Drawing.Point(168, 197)
        Me.txtOTP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtOTP.Name = "txtOTP"
        Me.txtOTP.ReadOnly = True
        Me.txtOTP.Size = New System.Drawing.Size(137, 26)
        Me.txtOTP.TabIndex = 8
        '
        'btnVerifyOTP
        '
        Me.btnVerifyOTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerifyOTP.Location = New System.Drawing.Point(38, 487)
        Me.btnVerifyOTP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnVerifyOTP.Name = "btnVerifyOTP"
        Me.btnVerifyOTP.Size = New System.Drawing.Size(272, 32)
        Me.btnVerifyOTP.TabIndex = 9
        Me.btnVerifyOTP.Text = "Verify OTP"
        Me.btnVerifyOTP.UseVisualStyleBackColor = True
        '
        'btnExistingUser
        '
        Me.btnExistingUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExistingUser.Location = New System.Drawing.Point(318, 487)
        Me.btnExistingUser.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnExistingUser.Name = "btnExistingUser"
        Me.btnExistingUser.Size = New System.Drawing.Size(393, 32)
        Me.btnExistingUser.TabIndex = 10
        Me.btnExistingUser.Text = "I am Existing License User"
        Me.btnExistingUser.UseVisualStyleBackColor = True
        '
        'grpClientInfo
        '
        Me.grpClientInfo.Controls.Add(Me.Label41)
        Me.grpClientInfo.Controls.Add(Me.cboState)
        Me.grpClientInfo.Controls.Add(Me.txtClientName)
        Me.grpClientInfo.Controls.Add(Me.Label38)
        Me.grpClientInfo.Controls.Add(Me.Label39)
        Me.grpClientInfo.Controls.Add(Me.Label40)
        Me.grpClientInfo.Controls.Add(Me.txtClientPassword)
        Me.grpClientInfo.Controls.Add(Me.txtClientCity)
        Me.grpClientInfo.Enabled = False
        Me.grpClientInfo.Location = New System.Drawing.Point(12, 232)
        Me.grpClientInfo.Name = "grpClientInfo"
        Me.grpClientInfo.Size = New System.Drawing.Size(790, 170)
        Me.grpClientInfo.TabIndex = 29
        Me.grpClientInfo.TabStop = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(53, 129)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(60, 20)
        Me.Label41.TabIndex = 27
        Me.Label41.Text = "State*"
        '
        'cboState
        '
        Me.cboState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cboState.FormattingEnabled = True
        Me.cboState.Location = New System.Drawing.Point(294, 128)
        Me.cboState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(414, 26)
        Me.cboState.TabIndex = 28
        '
        'txtClientName
        '
        Me.txtClientName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientName.Location = New System.Drawing.Point(293, 21)
        Me.txtClientName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.Size = New System.Drawing.Size(415, 26)
        Me.txtClientName.TabIndex = 26
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(54, 93)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(37, 18)
        Me.Label38.TabIndex = 21
        Me.Label38.Text = "City"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(54, 58)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(143, 18)
        Me.Label39.TabIndex = 23
        Me.Label39.Text = "Password to set *"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(54, 21)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(187, 18)
        Me.Label40.TabIndex = 25
        Me.Label40.Text = "Name / Company Name"
        '
        'txtClientPassword
        '
        Me.txtClientPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientPassword.Location = New System.Drawing.Point(293, 58)
        Me.txtClientPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClientPassword.Name = "txtClientPassword"
        Me.txtClientPassword.Size = New System.Drawing.Size(415, 26)
        Me.txtClientPassword.TabIndex = 24
        '
        'txtClientCity
        '
        Me.txtClientCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientCity.Location = New System.Drawing.Point(293, 93)
        Me.txtClientCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClientCity.Name = "txtClientCity"
        Me.txtClientCity.Size = New System.Drawing.Size(415, 26)
        Me.txtClientCity.TabIndex = 22
        '
        'txtLog
        '
        Me.txtLog.BackColor = System.Drawing.SystemColors.Info
        Me.txtLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLog.Location = New System.Drawing.Point(12, 408)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.Size = New System.Drawing.Size(737, 67)
        Me.txtLog.TabIndex = 30
        '
        'frmRegisterFreeLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(862, 573)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.grpClientInfo)
        Me.Controls.Add(Me.btnExistingUser)
        Me.Controls.Add(Me.btnVerifyOTP)
        Me.Controls.Add(Me.txtOTP)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnRegisterForFreeLicenseAndSendOTP)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.mskMobileNo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegisterFreeLicense"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TaxPro e-TDS ( Free Version )"
        Me.grpClientInfo.ResumeLayout(False)
        Me.grpClientInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mskMobileNo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnRegisterForFreeLicenseAndSendOTP As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtOTP As System.Windows.Forms.TextBox
    Friend WithEvents btnVerifyOTP As System.Windows.Forms.Button
    Friend WithEvents btnExistingUser As System.Windows.Forms.Button
    Friend WithEvents grpClientInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtClientPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtClientCity As System.Windows.Forms.TextBox
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
End Class
