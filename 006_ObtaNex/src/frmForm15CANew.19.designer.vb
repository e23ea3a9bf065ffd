Partial Class frmForm15CANew
    Inherits System.Windows.Forms.Form

End Class
