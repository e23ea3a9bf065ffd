' Written from its callers (no part holds it): the popup that the update check fills in
' (PopupMsg, with the link PopupLink), shown once at the start.
Public Class frmPopup
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMessage As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    Friend WithEvents lnkMore As New LinkLabel With {.Dock = DockStyle.Bottom, .TextAlign = ContentAlignment.MiddleCenter, .Text = "Click here for details"}
    Friend WithEvents btnClose As New Button With {.Dock = DockStyle.Bottom, .Text = "Close", .DialogResult = DialogResult.OK}

    Public Sub New()
        Me.Controls.AddRange(New Control() {lblMessage, lnkMore, btnClose})
        Me.ClientSize = New Size(480, 220)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Message"
        Me.AcceptButton = btnClose
    End Sub

    Private Sub frmPopup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblMessage.Text = PopupMsg
    End Sub

    Private Sub lnkMore_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkMore.LinkClicked
        Process.Start(PopupLink)
    End Sub
End Class
