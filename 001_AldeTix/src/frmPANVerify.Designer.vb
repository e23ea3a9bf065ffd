<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPANVerify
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
        Me.txtCaptchaIDPanVer = New System.Windows.Forms.TextBox()
        Me.btnVerify = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCaptchaPANVer = New System.Windows.Forms.TextBox()
        Me.txtPAN = New System.Windows.Forms.TextBox()
        Me.btnGetCaptchaPANVerification = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.picPANVerCaptcha = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtApplicabilityForITRFilerOrNonFiler = New System.Windows.Forms.TextBox()
        Me.txtResp = New System.Windows.Forms.RichTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskDOB = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAadharPANLinkingDate = New System.Windows.Forms.TextBox()
        Me.txtPANStatus = New System.Windows.Forms.TextBox()
        Me.txtNameAsPerPAN = New System.Windows.Forms.TextBox()
        CType(Me.picPANVerCaptcha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCaptchaIDPanVer
        '
        Me.txtCaptchaIDPanVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCaptchaIDPanVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCaptchaIDPanVer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCaptchaIDPanVer.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtCaptchaIDPanVer.Location = New System.Drawing.Point(422, 187)
        Me.txtCaptchaIDPanVer.Name = "txtCaptchaIDPanVer"
        Me.txtCaptchaIDPanVer.ReadOnly = True
        Me.txtCaptchaIDPanVer.Size = New System.Drawing.Size(162, 32)
        Me.txtCaptchaIDPanVer.TabIndex = 6
        Me.txtCaptchaIDPanVer.Visible = False
        '
        'btnVerify
        '
        Me.btnVerify.BackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.btnVerify.FlatAppearance.BorderSize = 0
        Me.btnVerify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVerify.ForeColor = System.Drawing.Color.White
        Me.btnVerify.Location = New System.Drawing.Point(208, 185)
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(208, 34)
        Me.btnVerify.TabIndex = 4
        Me.btnVerify.Text = "Verify PAN"
        Me.btnVerify.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(375, 31)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 17)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "DOB"
        '
        'txtCaptchaPANVer
        '
        Me.txtCaptchaPANVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCaptchaPANVer.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.txtCaptchaPANVer.Location = New System.Drawing.Point(346, 138)
        Me.txtCaptchaPANVer.Name = "txtCaptchaPANVer"
        Me.txtCaptchaPANVer.Size = New System.Drawing.Size(164, 32)
        Me.txtCaptchaPANVer.TabIndex = 3
        '
        'txtPAN
        '
        Me.txtPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAN.Location = New System.Drawing.Point(208, 27)
        Me.txtPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPAN.Name = "txtPAN"
        Me.txtPAN.Size = New System.Drawing.Size(146, 23)
        Me.txtPAN.TabIndex = 51
        '
        'btnGetCaptchaPANVerification
        '
        Me.btnGetCaptchaPANVerification.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnGetCaptchaPANVerification.Location = New System.Drawing.Point(533, 71)
        Me.btnGetCaptchaPANVerification.Name = "btnGetCaptchaPANVerification"
        Me.btnGetCaptchaPANVerification.Size = New System.Drawing.Size(51, 60)
        Me.btnGetCaptchaPANVerification.TabIndex = 2
        Me.btnGetCaptchaPANVerification.Text = "↻"
        Me.btnGetCaptchaPANVerification.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(147, 31)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 17)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "PAN"
        '
        'picPANVerCaptcha
        '
        Me.picPANVerCaptcha.BackColor = System.Drawing.Color.WhiteSmoke
        Me.picPANVerCaptcha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPANVerCaptcha.Location = New System.Drawing.Point(208, 71)
        Me.picPANVerCaptcha.Name = "picPANVerCaptcha"
        Me.picPANVerCaptcha.Size = New System.Drawing.Size(302, 60)
        Me.picPANVerCaptcha.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPANVerCaptcha.TabIndex = 1
        Me.picPANVerCaptcha.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(202, 141)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(135, 25)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Enter Captcha"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtApplicabilityForITRFilerOrNonFiler)
        Me.GroupBox1.Controls.Add(Me.txtResp)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.mskDOB)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtAadharPANLinkingDate)
        Me.GroupBox1.Controls.Add(Me.txtPANStatus)
        Me.GroupBox1.Controls.Add(Me.txtNameAsPerPAN)
        Me.GroupBox1.Controls.Add(Me.txtCaptchaIDPanVer)
        Me.GroupBox1.Controls.Add(Me.btnVerify)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCaptchaPANVer)
        Me.GroupBox1.Controls.Add(Me.txtPAN)
        Me.GroupBox1.Controls.Add(Me.btnGetCaptchaPANVerification)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.picPANVerCaptcha)
        Me.GroupBox1.Controls.Add(Me.lblTitle)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(31, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(802, 453)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "PAN Verify"
        '
        'txtApplicabilityForITRFilerOrNonFiler
        '
        Me.txtApplicabilityForITRFilerOrNonFiler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApplicabilityForITRFilerOrNonFiler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApplicabilityForITRFilerOrNonFiler.Location = New System.Drawing.Point(423, 337)
        Me.txtApplicabilityForITRFilerOrNonFiler.Margin = New System.Windows.Forms.Padding(4)
        Me.txtApplicabilityForITRFilerOrNonFiler.Name = "txtApplicabilityForITRFilerOrNonFiler"
        Me.txtApplicabilityForITRFilerOrNonFiler.Size = New System.Drawing.Size(257, 23)
        Me.txtApplicabilityForITRFilerOrNonFiler.TabIndex = 63
        '
        'txtResp
        '
        Me.txtResp.BackColor = System.Drawing.Color.LightCyan
        Me.txtResp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtResp.Location = New System.Drawing.Point(73, 404)
        Me.txtResp.Name = "txtResp"
        Me.txtResp.Size = New System.Drawing.Size(647, 43)
        Me.txtResp.TabIndex = 60
        Me.txtResp.Text = ""
        Me.txtResp.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(418, 313)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(250, 20)
        Me.Label4.TabIndex = 62
        Me.Label4.Text = "ApplicabilityForITRFilerOrNonFiler"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(418, 252)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(187, 20)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Aadhar PAN Linking Date"
        '
        'mskDOB
        '
        Me.mskDOB.Location = New System.Drawing.Point(438, 23)
        Me.mskDOB.Mask = "##-##-####"
        Me.mskDOB.Name = "mskDOB"
        Me.mskDOB.Size = New System.Drawing.Size(146, 27)
        Me.mskDOB.TabIndex = 60
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(101, 314)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "PAN Status"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(101, 252)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 17)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Name As Per PAN"
        '
        'txtAadharPANLinkingDate
        '
        Me.txtAadharPANLinkingDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAadharPANLinkingDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAadharPANLinkingDate.Location = New System.Drawing.Point(422, 275)
        Me.txtAadharPANLinkingDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAadharPANLinkingDate.Name = "txtAadharPANLinkingDate"
        Me.txtAadharPANLinkingDate.Size = New System.Drawing.Size(257, 23)
        Me.txtAadharPANLinkingDate.TabIndex = 57
        '
        'txtPANStatus
        '
        Me.txtPANStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPANStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPANStatus.Location = New System.Drawing.Point(101, 337)
        Me.txtPANStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPANStatus.Name = "txtPANStatus"
        Me.txtPANStatus.Size = New System.Drawing.Size(269, 23)
        Me.txtPANStatus.TabIndex = 56
        '
        'txtNameAsPerPAN
        '
        Me.txtNameAsPerPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNameAsPerPAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNameAsPerPAN.Location = New System.Drawing.Point(103, 275)
        Me.txtNameAsPerPAN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNameAsPerPAN.Name = "txtNameAsPerPAN"
        Me.txtNameAsPerPAN.Size = New System.Drawing.Size(267, 23)
        Me.txtNameAsPerPAN.TabIndex = 55
        '
        'frmPANVerify
        '
        Me.ClientSize = New System.Drawing.Size(863, 486)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmPANVerify"
        CType(Me.picPANVerCaptcha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtCaptchaIDPanVer As TextBox
    Friend WithEvents btnVerify As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents txtCaptchaPANVer As TextBox
    Friend WithEvents txtPAN As TextBox
    Friend WithEvents btnGetCaptchaPANVerification As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents picPANVerCaptcha As PictureBox
    Friend WithEvents lblTitle As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtAadharPANLinkingDate As TextBox
    Friend WithEvents txtPANStatus As TextBox
    Friend WithEvents txtNameAsPerPAN As TextBox
    Friend WithEvents txtResp As RichTextBox
    Friend WithEvents mskDOB As MaskedTextBox
    Friend WithEvents txtApplicabilityForITRFilerOrNonFiler As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
End Class
