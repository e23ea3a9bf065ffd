<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdate))
        Me.pnlFirst = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lnlDownloadUpdates = New System.Windows.Forms.LinkLabel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lnlViewChanges = New System.Windows.Forms.LinkLabel()
        Me.lblOnlineVersion = New System.Windows.Forms.Label()
        Me.lblCurrentVersion = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlSecond = New System.Windows.Forms.Panel()
        Me.lblHighlight = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lnlNotificationlink = New System.Windows.Forms.LinkLabel()
        Me.lblLinkDescription = New System.Windows.Forms.Label()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.pnlFirst.SuspendLayout()
        Me.pnlSecond.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFirst
        '
        Me.pnlFirst.BackColor = System.Drawing.Color.Transparent
        Me.pnlFirst.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlFirst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFirst.Controls.Add(Me.Label3)
        Me.pnlFirst.Controls.Add(Me.lnlDownloadUpdates)
        Me.pnlFirst.Controls.Add(Me.btnClose)
        Me.pnlFirst.Controls.Add(Me.lnlViewChanges)
        Me.pnlFirst.Controls.Add(Me.lblOnlineVersion)
        Me.pnlFirst.Controls.Add(Me.lblCurrentVersion)
        Me.pnlFirst.Controls.Add(Me.Label2)
        Me.pnlFirst.Controls.Add(Me.Label1)
        Me.pnlFirst.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFirst.Location = New System.Drawing.Point(0, 0)
        Me.pnlFirst.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlFirst.Name = "pnlFirst"
        Me.pnlFirst.Size = New System.Drawing.Size(1266, 108)
        Me.pnlFirst.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkRed
        Me.Label3.Location = New System.Drawing.Point(15, 58)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1093, 58)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Note: If using Shortcut on client machine from Server Machine then run update onl" & _
    "y on server machine.  (Close the software from all machine before running update" & _
    " setup)"
        '
        'lnlDownloadUpdates
        '
        Me.lnlDownloadUpdates.AutoSize = True
        Me.lnlDownloadUpdates.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnlDownloadUpdates.Location = New System.Drawing.Point(332, 37)
        Me.lnlDownloadUpdates.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnlDownloadUpdates.Name = "lnlDownloadUpdates"
        Me.lnlDownloadUpdates.Size = New System.Drawing.Size(141, 18)
        Me.lnlDownloadUpdates.TabIndex = 23
        Me.lnlDownloadUpdates.TabStop = True
        Me.lnlDownloadUpdates.Text = "Download Update"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(993, 7)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(105, 31)
        Me.btnClose.TabIndex = 22
        Me.btnClose.Text = "&Close      "
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lnlViewChanges
        '
        Me.lnlViewChanges.AutoSize = True
        Me.lnlViewChanges.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnlViewChanges.Location = New System.Drawing.Point(332, 6)
        Me.lnlViewChanges.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnlViewChanges.Name = "lnlViewChanges"
        Me.lnlViewChanges.Size = New System.Drawing.Size(114, 18)
        Me.lnlViewChanges.TabIndex = 4
        Me.lnlViewChanges.TabStop = True
        Me.lnlViewChanges.Text = "View Changes"
        '
        'lblOnlineVersion
        '
        Me.lblOnlineVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOnlineVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnlineVersion.Location = New System.Drawing.Point(180, 34)
        Me.lblOnlineVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOnlineVersion.Name = "lblOnlineVersion"
        Me.lblOnlineVersion.Size = New System.Drawing.Size(131, 23)
        Me.lblOnlineVersion.TabIndex = 3
        '
        'lblCurrentVersion
        '
        Me.lblCurrentVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCurrentVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentVersion.Location = New System.Drawing.Point(180, 7)
        Me.lblCurrentVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCurrentVersion.Name = "lblCurrentVersion"
        Me.lblCurrentVersion.Size = New System.Drawing.Size(131, 23)
        Me.lblCurrentVersion.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 36)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Version on Website"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Current Version"
        '
        'pnlSecond
        '
        Me.pnlSecond.BackColor = System.Drawing.Color.Transparent
        Me.pnlSecond.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlSecond.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSecond.Controls.Add(Me.lblHighlight)
        Me.pnlSecond.Controls.Add(Me.Panel2)
        Me.pnlSecond.Controls.Add(Me.Panel1)
        Me.pnlSecond.Controls.Add(Me.lblLinkDescription)
        Me.pnlSecond.Controls.Add(Me.WebBrowser1)
        Me.pnlSecond.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSecond.Location = New System.Drawing.Point(0, 0)
        Me.pnlSecond.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlSecond.Name = "pnlSecond"
        Me.pnlSecond.Size = New System.Drawing.Size(1266, 947)
        Me.pnlSecond.TabIndex = 1
        '
        'lblHighlight
        '
        Me.lblHighlight.AutoSize = True
        Me.lblHighlight.BackColor = System.Drawing.Color.Transparent
        Me.lblHighlight.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHighlight.ForeColor = System.Drawing.Color.Blue
        Me.lblHighlight.Location = New System.Drawing.Point(15, 7)
        Me.lblHighlight.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHighlight.Name = "lblHighlight"
        Me.lblHighlight.Size = New System.Drawing.Size(82, 25)
        Me.lblHighlight.TabIndex = 5
        Me.lblHighlight.Text = "Label48"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Location = New System.Drawing.Point(15, 186)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1187, 615)
        Me.Panel2.TabIndex = 26
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(5, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(778, 450)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lnlNotificationlink)
        Me.Panel1.Location = New System.Drawing.Point(8, 100)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1149, 38)
        Me.Panel1.TabIndex = 25
        '
        'lnlNotificationlink
        '
        Me.lnlNotificationlink.AutoSize = True
        Me.lnlNotificationlink.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnlNotificationlink.ForeColor = System.Drawing.Color.Red
        Me.lnlNotificationlink.Location = New System.Drawing.Point(4, 9)
        Me.lnlNotificationlink.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lnlNotificationlink.Name = "lnlNotificationlink"
        Me.lnlNotificationlink.Size = New System.Drawing.Size(74, 18)
        Me.lnlNotificationlink.TabIndex = 24
        Me.lnlNotificationlink.TabStop = True
        Me.lnlNotificationlink.Text = "link lable"
        Me.lnlNotificationlink.Visible = False
        '
        'lblLinkDescription
        '
        Me.lblLinkDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblLinkDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinkDescription.ForeColor = System.Drawing.Color.Blue
        Me.lblLinkDescription.Location = New System.Drawing.Point(1166, 566)
        Me.lblLinkDescription.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLinkDescription.Name = "lblLinkDescription"
        Me.lblLinkDescription.Size = New System.Drawing.Size(1088, 42)
        Me.lblLinkDescription.TabIndex = 3
        Me.lblLinkDescription.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblLinkDescription.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(1162, 616)
        Me.WebBrowser1.Margin = New System.Windows.Forms.Padding(4)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(27, 25)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(197, 78)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.pnlSecond)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 108)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1266, 947)
        Me.Panel4.TabIndex = 3
        '
        'frmUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1266, 1055)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.pnlFirst)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TaxPro e-TDS - Alert"
        Me.pnlFirst.ResumeLayout(False)
        Me.pnlFirst.PerformLayout()
        Me.pnlSecond.ResumeLayout(False)
        Me.pnlSecond.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFirst As System.Windows.Forms.Panel
    Friend WithEvents lnlViewChanges As System.Windows.Forms.LinkLabel
    Friend WithEvents lblOnlineVersion As System.Windows.Forms.Label
    Friend WithEvents lblCurrentVersion As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lnlDownloadUpdates As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlSecond As System.Windows.Forms.Panel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents lblLinkDescription As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lnlNotificationlink As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblHighlight As System.Windows.Forms.Label
End Class
