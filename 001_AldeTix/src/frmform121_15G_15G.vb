' Written from its caller (MDIParent1's Form 121 menu item; 001 holds no Form 121 screen): the
' window with the members that caller sets. The full 15G/15H screen stands in 006
' (frmForm15GSupplement, with sprBasicDetails); issue 8 joins it here.
Public Class frmform121_15G_15G
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblAssesseeNo As New Label With {.Visible = False}
    Friend WithEvents sprBasicDetails As New FarPoint.Win.Spread.FpSpread With {.Dock = DockStyle.Fill}
    Friend WithEvents sprBasicDetails_Sheet1 As New FarPoint.Win.Spread.SheetView
    Friend WithEvents btnPreview As New Button With {.Text = "Preview", .Dock = DockStyle.Bottom}
    Friend WithEvents btnSave As New Button With {.Text = "Save", .Dock = DockStyle.Bottom}

    Public Sub New()
        sprBasicDetails.Sheets.Add(sprBasicDetails_Sheet1)
        Me.Controls.AddRange(New Control() {sprBasicDetails, btnPreview, btnSave, lblAssesseeNo})
        Me.ClientSize = New Size(900, 560)
        Me.Text = "Form 121 (15G / 15H)"
    End Sub
End Class
