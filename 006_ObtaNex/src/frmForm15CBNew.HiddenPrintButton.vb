' MDIParent1 opens this form also as frmForm15CB (the older name, alias in ObtaNex.vbproj) and
' disables its Print button for read-only users; the layout has no Print button (Preview prints).
Partial Class frmForm15CBNew
    Friend WithEvents btnPrint As New Button With {.Name = "btnPrint", .Text = "Print", .Visible = False}
End Class
