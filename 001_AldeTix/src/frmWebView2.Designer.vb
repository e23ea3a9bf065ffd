<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWebView2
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWebView2))
        Me.WebView21 = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnrefresh = New System.Windows.Forms.Button()
        Me.RadPAO = New System.Windows.Forms.RadioButton()
        Me.RadTaxPayer = New System.Windows.Forms.RadioButton()
        Me.RadDeductor = New System.Windows.Forms.RadioButton()
        Me.Chkshowpwd = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtURL = New System.Windows.Forms.TextBox()
        CType(Me.WebView21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebView21
        '
        Me.WebView21.AllowExternalDrop = True
        Me.WebView21.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.WebView21.CreationProperties = Nothing
        Me.WebView21.DefaultBackgroundColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.WebView21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebView21.Location = New System.Drawing.Point(0, 0)
        Me.WebView21.Name = "WebView21"
        Me.WebView21.Size = New System.Drawing.Size(1362, 733)
        Me.WebView21.TabIndex = 0
        Me.WebView21.ZoomFactor = 1.0R
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(107, 9)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.ReadOnly = True
        Me.txtUsername.Size = New System.Drawing.Size(137, 22)
        Me.txtUsername.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtUsername, "User ID-" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "TAN No-Deductor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PAN N" &
        "o-TaxPayer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AIN No-PAO")
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(303, 9)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.ReadOnly = True
        Me.txtPassword.Size = New System.Drawing.Size(150, 22)
        Me.txtPassword.TabIndex = 2
        '
        'btnLogin
        '
        Me.btnLogin.AutoSize = True
        Me.btnLogin.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnLogin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLogin.ForeColor = System.Drawing.Color.White
        Me.btnLogin.Location = New System.Drawing.Point(806, 3)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(164, 30)
        Me.btnLogin.TabIndex = 3
        Me.btnLogin.Text = "Fill User ID && PWD"
        Me.btnLogin.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnLogin, "Fill User ID and Password")
        Me.btnLogin.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtURL)
        Me.Panel1.Controls.Add(Me.btnrefresh)
        Me.Panel1.Controls.Add(Me.RadPAO)
        Me.Panel1.Controls.Add(Me.RadTaxPayer)
        Me.Panel1.Controls.Add(Me.RadDeductor)
        Me.Panel1.Controls.Add(Me.Chkshowpwd)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtPassword)
        Me.Panel1.Controls.Add(Me.txtUsername)
        Me.Panel1.Controls.Add(Me.btnLogin)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1362, 41)
        Me.Panel1.TabIndex = 4
        '
        'btnrefresh
        '
        Me.btnrefresh.BackgroundImage = My.Resources.Resources.refresh
        Me.btnrefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnrefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrefresh.Location = New System.Drawing.Point(976, 3)
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.Size = New System.Drawing.Size(47, 30)
        Me.btnrefresh.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.btnrefresh, "Refresh Webpage")
        Me.btnrefresh.UseVisualStyleBackColor = True
        '
        'RadPAO
        '
        Me.RadPAO.AutoSize = True
        Me.RadPAO.Location = New System.Drawing.Point(719, 10)
        Me.RadPAO.Name = "RadPAO"
        Me.RadPAO.Size = New System.Drawing.Size(58, 21)
        Me.RadPAO.TabIndex = 10
        Me.RadPAO.Text = "PAO"
        Me.RadPAO.UseVisualStyleBackColor = True
        '
        'RadTaxPayer
        '
        Me.RadTaxPayer.AutoSize = True
        Me.RadTaxPayer.Location = New System.Drawing.Point(622, 10)
        Me.RadTaxPayer.Name = "RadTaxPayer"
        Me.RadTaxPayer.Size = New System.Drawing.Size(89, 21)
        Me.RadTaxPayer.TabIndex = 9
        Me.RadTaxPayer.Text = "TaxPayer"
        Me.RadTaxPayer.UseVisualStyleBackColor = True
        '
        'RadDeductor
        '
        Me.RadDeductor.AutoSize = True
        Me.RadDeductor.Checked = True
        Me.RadDeductor.Location = New System.Drawing.Point(529, 10)
        Me.RadDeductor.Name = "RadDeductor"
        Me.RadDeductor.Size = New System.Drawing.Size(87, 21)
        Me.RadDeductor.TabIndex = 8
        Me.RadDeductor.TabStop = True
        Me.RadDeductor.Text = "Deductor"
        Me.RadDeductor.UseVisualStyleBackColor = True
        '
        'Chkshowpwd
        '
        Me.Chkshowpwd.AutoSize = True
        Me.Chkshowpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkshowpwd.Location = New System.Drawing.Point(460, 10)
        Me.Chkshowpwd.Name = "Chkshowpwd"
        Me.Chkshowpwd.Size = New System.Drawing.Size(49, 22)
        Me.Chkshowpwd.TabIndex = 7
        Me.Chkshowpwd.Text = "🕳"
        Me.ToolTip1.SetToolTip(Me.Chkshowpwd, "Tick to Show Password")
        Me.Chkshowpwd.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(250, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "PWD"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(31, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "User ID"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.WebView21)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 41)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1362, 733)
        Me.Panel2.TabIndex = 5
        '
        'txtURL
        '
        Me.txtURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURL.Location = New System.Drawing.Point(1037, 7)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(298, 22)
        Me.txtURL.TabIndex = 12
        '
        'frmWebView2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1362, 774)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWebView2"
        Me.Text = "GalreRen e-TDS(Traces Poral)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.WebView21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents WebView21 As Microsoft.Web.WebView2.WinForms.WebView2
    Friend WithEvents txtUsername As TextBox
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents btnLogin As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Chkshowpwd As CheckBox
    Friend WithEvents RadPAO As RadioButton
    Friend WithEvents RadTaxPayer As RadioButton
    Friend WithEvents RadDeductor As RadioButton
    Friend WithEvents btnrefresh As Button
    Friend WithEvents txtURL As TextBox
End Class
