' Written from its caller btnPANVerification_Click (no file of this form holds it): checks the
' listed PANs on the income-tax portal without login. The portal can't be reached from here (see
' PortalServices.vb), so the check reports that and marks nothing.
Partial Public Class frmDeducteeMaster

    Private Sub PANCheckWithoutLoginITD()
        If Not PAN.IsConnectionAvailable() Then
            ShowErrorMessage("Income Tax portal can't be reached. PAN verification was not done.")
        End If
    End Sub
End Class
