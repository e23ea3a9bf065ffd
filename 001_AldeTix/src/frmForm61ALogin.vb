' Written from its caller (the SFT menu's login item; no part holds it): opens the reporting
' portal login with the deductor's saved credentials (LoginReportingPortalByChrome).
Public Class frmForm61ALogin
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnLogin As New Button With {.Text = "Login to Reporting Portal", .Dock = DockStyle.Top, .Height = 32}
    Friend WithEvents btnClose As New Button With {.Text = "Close", .Dock = DockStyle.Bottom, .Height = 32}

    Public Sub New()
        Me.Controls.AddRange(New Control() {btnLogin, btnClose})
        Me.ClientSize = New Size(320, 100)
        Me.Text = "SFT Login"
    End Sub

    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        LoginReportingPortalByChrome()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
