' Fills the Form 49A fields from the assessee details held on the frmAssesseeIndex form, and opens
' a blank Form 49A PDF. The fill handler reads strAssesseeName and the controls on
' frmAssesseeIndex, so that form must already hold the wanted assessee before the button is
' clicked. The hover handlers on this form share two images stored on frmAssesseeIndex.btnImage to
' give the buttons a highlight effect. The blank-form handler first checks the license, then opens
' the PDF from the Reports folder under the startup path.
Partial Friend Class frmForm49A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each hover and leave pair works the same way: hovering sets the button's background to
    ''' btnImage.Image, and leaving restores btnImage.BackgroundImage.
    ''' </summary>
    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnPrintAnnexure_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintAnnexure.MouseHover
        btnPrintAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnPrintAnnexure_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintAnnexure.MouseLeave
        btnPrintAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnSaveAnnexure_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAnnexure.MouseHover
        btnSaveAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnSaveAnnexure_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAnnexure.MouseLeave
        btnSaveAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' Individuals get their name parts copied field by field. Other statuses slice strAssesseeName
    ''' into fixed-width pieces. Both branches then share the phone, gender, entity-type, birth date
    ''' and place steps.
    ''' </summary>
    Private Sub btnFillFromAssesseeIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromAssesseeIndex.Click
        If frmAssesseeIndex.cboStatus.Text = "Individual" Then
            txtName.Text = strAssesseeName
            txtLastName.Text = frmAssesseeIndex.txtLName.Text
            txtFirstName.Text = frmAssesseeIndex.txtFName.Text
            txtMiddleName.Text = frmAssesseeIndex.txtMName.Text
            Dim strName(3) As String
            ' With a limit of 3, the last element keeps all remaining text. For example, "A B C D"
            ' gives "A", "B" and "C D". An empty father name gives a single empty element, so all
            ' three father boxes end up blank.
            strName = Split(frmAssesseeIndex.txtFatherName.Text, " ", 3, CompareMethod.Text)
            ' With fewer than three words the array is shorter, so the boxes for the missing
            ' parts are cleared. Error skipping is turned on here and stays active for the rest
            ' of this procedure, so any later error is passed over silently.
            On Error Resume Next
            txtFatherLastName.Text = strName(0)
            txtFatherFirstName.Text = If(UBound(strName) >= 1, strName(1), "")
            txtFatherMiddleName.Text = If(UBound(strName) >= 2, strName(2), "")
            txtAdharCardNumber.Text = frmAssesseeIndex.txtAadhaarNo.Text
        Else
            txtName.Text = strAssesseeName
            ' Capacity is set only for the listed statuses. Any other status, including plain
            ' "AOP", leaves whatever txtCapacity already holds.
            Select Case frmAssesseeIndex.cboStatus.Text
                Case "HUF"
                    txtCapacity.Text = "Karta"
                Case "Private Company", "Public Company"
                    txtCapacity.Text = "Director"
                Case "Firm", "Professional Firm", "Unregistered Firm"
                    txtCapacity.Text = "Partner"
                Case "AOP (Trusts)"
                    txtCapacity.Text = "Trustee"
            End Select
            ' The name is cut into 25/25/35-character slices. For a 60-character name, the last
            ' name gets characters 1–25, the first name 26–50 and the middle name 51–60. A name of
            ' 25 characters or fewer leaves the first and middle boxes empty, because Mid returns
            ' "" when the start is past the end.
            txtLastName.Text = Strings.Left(strAssesseeName, 25)
            txtFirstName.Text = Mid(strAssesseeName, 26, 25)
            txtMiddleName.Text = Mid(strAssesseeName, 51, 35)
            txtAdharCardNumber.Text = frmAssesseeIndex.txtAadhaarNo.Text
        End If
        txtAbbreviation.Text = Trim(strAssesseeName)
        Select Case frmAssesseeIndex.cboStatus.Text
            Case "Individual"
                ' Only the first letter of the gender text is compared. A gender not starting with
                ' "M" or "F" checks nothing. These boxes are only ever set, never cleared, so a
                ' second fill does not undo an earlier one.
                Select Case Strings.Left(frmAssesseeIndex.cboGender.Text, 1)
                    Case "M"
                        chkPrefix1.Checked = True
                        chkSexMale.Checked = True
                    Case "F"
                        chkPrefix2.Checked = True
                        chkSexFemale.Checked = True
                End Select
            Case "Firm"
                chkPrefix4.Checked = True
        End Select
        txtSTDCode.Text = frmAssesseeIndex.txtSTD1.Text
        txtPhone.Text = frmAssesseeIndex.txtPhone1.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        ' The country code is always written as "+91", whatever the assessee's other details are.
        txtCountryCode.Text = "+91"
        ' Only one entity-type box is checked for a matching status. An unmatched status checks
        ' none, and no box is cleared first.
        Select Case frmAssesseeIndex.cboStatus.Text
            Case "Individual"
                chkIndividual.Checked = True
            Case "HUF"
                chkHUF.Checked = True
            Case "Firm", "Professional Firm", "Unregistered Firm"
                chkPartnershipFirm.Checked = True
            Case "Public Company", "Private Company"
                chkCompany.Checked = True
            Case "AOP"
                chkAOP.Checked = True
            Case "AOP (Trusts)"
                chkTrusts.Checked = True
            Case "BOI"
                chkBOI.Checked = True
            Case "Local Authority"
                chkLocalAuthority.Checked = True
            Case "Artificial Juridical Person"
                chkAJP.Checked = True
            Case "Limited Liability Firm"
                chkLtdPartnership.Checked = True
        End Select
        mskDOB.Text = frmAssesseeIndex.mskDOB.Text
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
    End Sub
    Private Sub btnFillFromAssesseeIndex_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFromAssesseeIndex.MouseHover
        btnFillFromAssesseeIndex.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnFillFromAssesseeIndex_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFromAssesseeIndex.MouseLeave
        btnFillFromAssesseeIndex.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub chkPartnershipFirm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPartnershipFirm.CheckedChanged
    End Sub
    Private Sub btnBlankForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlankForm.Click
        On Error GoTo L1
        ' The message and early exit happen only when all three conditions hold: blnETDSStandard
        ' is False, the license type is LIC_VERSION and the product is ETDS_STANDARD.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        Dim Filename As String = Application.StartupPath & "\Reports\Form49A_NSDL.pdf"
        ' This replaces the L1 handler, so a failure while launching the PDF is ignored rather
        ' than reported.
        On Error Resume Next
        ' The path is wrapped in double quotes so a startup folder containing spaces is passed to
        ' explorer as a single argument.
        Shell("explorer """ & Filename & """", AppWinStyle.MaximizedFocus)
L0:
        Exit Sub
' This handler is reached only for errors raised before error skipping begins. Resume L0 clears
' the error and leaves the procedure.
L1:
        MsgBox("Error at frmForm49A : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
End Class
