Partial Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    Friend WithEvents sprEntry_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cboReturnType As System.Windows.Forms.ComboBox
End Class
