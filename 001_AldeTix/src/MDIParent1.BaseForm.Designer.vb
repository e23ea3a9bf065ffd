Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

End Class
