Partial Class frmForm49B
    Inherits System.Windows.Forms.Form

End Class
