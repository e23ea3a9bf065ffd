' Written from their callers (no part holds them): the licence renewal request windows. Their
' details come from the licence server, which can't be reached: the stand-in service refuses, so
' the windows say so.
Public Class frmRenewalDetails
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblStatus As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Text = "Renewal details can't be fetched: the licence server can't be reached."}

    Public Sub New()
        Me.Controls.Add(lblStatus)
        Me.ClientSize = New Size(460, 160)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Renewal Request Details"
    End Sub
End Class

Public Class frmRenewalDetailsNew
    Inherits frmRenewalDetails
End Class
