' MDIParent1 opens this layout as frmForm15CA (alias in ObtaNex.vbproj) and sets these two members,
' which the layout lacks: the assessee number it is opened for, and the XML import button that
' read-only users find disabled.
Partial Class frmForm15CANew
    Friend WithEvents lblAssesseeNo As New Label With {.Name = "lblAssesseeNo", .Visible = False}
    Friend WithEvents btnImportXMLFile As New Button With {.Name = "btnImportXMLFile", .Text = "Import XML", .Visible = False}
End Class
