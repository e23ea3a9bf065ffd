' Copies an assessee's details from the fields of frmAssesseeIndex onto this form and swaps button
' images on hover. The fill handler reads that form's status combo box twice: first to pick which
' name field gets the assessee name, then to choose a verification capacity. It then copies
' address, contact and tax numbers and stamps today's date. It also uses the shared
' strAssesseeName, so that value and the index form's fields must be set before the button is
' clicked.
Partial Public Class frmForm49B
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each hover handler sets its button's background from btnImage.Image, and each leave handler
    ''' restores it from btnImage.BackgroundImage, so both looks come from that one button on the
    ''' index form.
    ''' </summary>
    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnFillFromAssesseeIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFromAssesseeIndex.Click
        txtNameOfApplicant.Text = strAssesseeName
        ' Statuses with no case here leave every name field unchanged. Individual and HUF take
        ' split names rather than the combined assessee name.
        Select Case frmAssesseeIndex.cboStatus.Text
            Case "Individual", "HUF"
                txtLastName.Text = frmAssesseeIndex.txtLName.Text
                txtFirstName.Text = frmAssesseeIndex.txtFName.Text
                txtMiddleName.Text = frmAssesseeIndex.txtMName.Text
            Case "Firm", "Limited Liability Firm", "Professional Firm", "Unregistered Firm", "AOP", "AOP (Trusts)", "BOI", "Artificial Juridical Person"
                txtFirmName.Text = strAssesseeName
            Case "Public Company", "Private Company"
                txtCoName.Text = strAssesseeName
            Case "Local Authority"
                txtLAOffice.Text = strAssesseeName
        End Select

        ' Statuses without a case, such as companies or Local Authority, keep any capacity already
        ' entered.
        Select Case frmAssesseeIndex.cboStatus.Text
            Case "Individual"
                txtVerificationCapacity.Text = "Individual"
            Case "HUF"
                txtVerificationCapacity.Text = "Karta"
            Case "Firm", "Professional Firm", "Unregistered Firm"
                txtVerificationCapacity.Text = "Partner"
            Case "AOP (Trusts)"
                txtVerificationCapacity.Text = "Trustee"
        End Select

        txtFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtRoad.Text = frmAssesseeIndex.txtRoad.Text
        txtArea.Text = frmAssesseeIndex.txtArea.Text
        ' City "A" with district "B" gives "A, B". When both are empty, the town field is not
        ' touched.
        If frmAssesseeIndex.txtCity.Text <> "" And frmAssesseeIndex.txtDistrict.Text <> "" Then
            txtTown.Text = frmAssesseeIndex.txtCity.Text & ", " & frmAssesseeIndex.txtDistrict.Text
        ElseIf frmAssesseeIndex.txtCity.Text <> "" Then
            txtTown.Text = frmAssesseeIndex.txtCity.Text
        ElseIf frmAssesseeIndex.txtDistrict.Text <> "" Then
            txtTown.Text = frmAssesseeIndex.txtDistrict.Text
        End If
        txtState.Text = frmAssesseeIndex.cboState.Text

        txtPINCode.Text = frmAssesseeIndex.mskPIN.Text
        txtSTDNo.Text = frmAssesseeIndex.txtSTD1.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtTelNo.Text = frmAssesseeIndex.txtPhone1.Text
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtTAN.Text = frmAssesseeIndex.txtTAN.Text
        ' The two date fields show the same day, one as fixed day/month/year text and one in the
        ' current culture's long format.
        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
        ' Other statuses keep any verification name already entered.
        If frmAssesseeIndex.cboStatus.Text = "Individual" Then
            txtVerificationName.Text = strAssesseeName
        End If
        txtVerificationDay.Text = Date.Today.ToLongDateString

    End Sub
    Private Sub btnFillFromAssesseeIndex_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromAssesseeIndex.MouseHover
        btnFillFromAssesseeIndex.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnFillFromAssesseeIndex_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromAssesseeIndex.MouseLeave
        btnFillFromAssesseeIndex.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

End Class
