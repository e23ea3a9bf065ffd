' Written from its caller frmSMS.btnPreview_Click (no part holds it): lists the messages about to
' be sent, one row per valid mobile number, with their count.
Public Class frmPreviewSMS
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgvSMS As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .ReadOnly = True}
    Friend WithEvents lblTotalSMS As New Label With {.Dock = DockStyle.Bottom, .Height = 24}

    Public Sub New()
        dgvSMS.Columns.Add("SrNo", "Sr. No.")
        dgvSMS.Columns.Add("MobileNo", "Mobile No.")
        dgvSMS.Columns.Add("Message", "Message")
        dgvSMS.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Me.Controls.AddRange(New Control() {dgvSMS, lblTotalSMS})
        Me.ClientSize = New Size(700, 420)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Preview SMS"
    End Sub
End Class
