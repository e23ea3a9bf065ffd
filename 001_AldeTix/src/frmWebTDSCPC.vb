' Written from its callers (no part holds it): the window in which the TRACES / TDS-CPC pages open
' (WebBrowser1 navigates and is filled in by the quick links and return forms; cmdFillData is shown
' when a page can be filled from the saved deductor).
Public Class frmWebTDSCPC
    Inherits System.Windows.Forms.Form

    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents cmdFillData As System.Windows.Forms.Button

    Public Sub New()
        WebBrowser1 = New System.Windows.Forms.WebBrowser With {.Dock = DockStyle.Fill, .Name = "WebBrowser1"}
        cmdFillData = New System.Windows.Forms.Button With {.Text = "Fill Data", .Dock = DockStyle.Top, .Visible = False, .Name = "cmdFillData"}
        Me.Controls.Add(WebBrowser1)
        Me.Controls.Add(cmdFillData)
        Me.Text = "TDS-CPC"
        Me.ClientSize = New System.Drawing.Size(1000, 700)
    End Sub
End Class
