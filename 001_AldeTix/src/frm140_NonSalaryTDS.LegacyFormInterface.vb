' The client list and the menus open this return under its older name (frmForm1xx_2xQ): they
' set blnDirectLoad while they pick the quarter and return type, then call LoadFormData. Both
' are joined to this form's own load flag and its quarter loader.
Partial Class frm140_NonSalaryTDS

    Public Property blnDirectLoad As Boolean
        Get
            Return blnFormLoad
        End Get
        Set(value As Boolean)
            blnFormLoad = value
        End Set
    End Property

    Public Sub LoadFormData()
        cboQuarter_SelectedIndexChanged(cboQuarter, EventArgs.Empty)
    End Sub
End Class
