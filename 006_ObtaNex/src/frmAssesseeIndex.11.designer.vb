Partial Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Friend WithEvents TransferAssesseeToNewGalreRenITToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
