' Selecting the other-receipts option sets the shared payment-type code to "500" and blanks and
' disables the installment-number box.
Partial Public Class frmChallan280
    Inherits System.Windows.Forms.Form

    Private Sub rdoOthRec_CheckedChanged(sender As Object, e As EventArgs) Handles rdoOthRec.CheckedChanged
        strTypeOFPayment = "500"
        txtInstallmentNo.Enabled = False
        ' Clearing the text as well as disabling the box leaves no earlier installment number
        ' behind.
        txtInstallmentNo.Text = ""
    End Sub

    Private Sub Panel8_Paint(sender As Object, e As PaintEventArgs) Handles Panel8.Paint

    End Sub
End Class
