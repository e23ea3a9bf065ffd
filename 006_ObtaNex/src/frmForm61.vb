' Form 61 stands nowhere in the code: written from its caller (MDIParent1's Form 61 menu item), which
' sets the assessee number, shows it and disables Save for read-only users.
Public Class frmForm61
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblAssesseeNo As New Label With {.Name = "lblAssesseeNo", .AutoSize = True}
    Friend WithEvents btnSave As New Button With {.Name = "btnSave", .Text = "Save", .Top = 30}

    Public Sub New()
        Controls.AddRange(New Control() {lblAssesseeNo, btnSave})
        ClientSize = New Size(400, 120)
        Text = "Form 61"
    End Sub
End Class
