' The form came without its layout: the plainest one with the controls its code uses
' (lblForm and lblChallan hold which form or challan the page is filled for).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmWeb
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnReload As System.Windows.Forms.Button
    Friend WithEvents lblForm As System.Windows.Forms.Label
    Friend WithEvents lblChallan As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.btnReload = New System.Windows.Forms.Button()
        Me.lblForm = New System.Windows.Forms.Label()
        Me.lblChallan = New System.Windows.Forms.Label()
        Me.lblForm.Visible = False
        Me.lblChallan.Visible = False
        Me.SuspendLayout()
        '
        'btnReload
        '
        Me.btnReload.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(1000, 28)
        Me.btnReload.TabIndex = 0
        Me.btnReload.Text = "Reload"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.TabIndex = 1
        '
        'frmWeb
        '
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.btnReload)
        Me.Controls.Add(Me.lblForm)
        Me.Controls.Add(Me.lblChallan)
        Me.Name = "frmWeb"
        Me.Text = "Web"
        Me.ResumeLayout(False)
    End Sub

End Class
