' Loads the Form 27D certificate screen and switches it between three certificate sources (27EQ,
' manual entry, corporate TCS computation). On load it runs the table check routines, maps F2 to
' cell editing in every grid, copies the deductor's details from frmAssesseeIndex into the header
' fields, and checks one source radio button based on the edition flags. Checking a radio button
' raises its CheckedChanged handler, which clears the certificate fields and grids and reloads the
' acknowledgement, the saved list and the register. LoadSavedList lists saved certificates
' filtered by assessee, AY, quarter, source and branch.
Imports FarPoint.Win.Spread
Partial Public Class frmForm133_27D
    Inherits System.Windows.Forms.Form

    Private Sub frmForm133_27D_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iLeft As Int16
        Dim iTop As Int16
        ' Any error shows a message and resumes at ExitPart, so the remaining setup steps are
        ' skipped, but blnMarginChange is still reset.
        On Error GoTo ErrPart

        CheckTableTDS_Form27D()
        CheckTableTDS_Form27D_AnnexureI()
        CheckTableTDS_Form27D_AnnexureII()
        CheckTableTDS_Form27D_PaymentSummary()

        blnMarginChange = False
        ' blnFormLoad stays True while the fields are filled and is cleared just before a radio
        ' button is checked, so the CheckedChanged handler that fires then runs with blnFormLoad
        ' False.
        blnFormLoad = True
        Me.MdiParent = MDIParent1
        LoadBranchCombo()

        ' The new InputMap is replaced at once by each grid's focused input map, where F2 is bound
        ' to StartEditing.
        Dim inmap As New FarPoint.Win.Spread.InputMap

        inmap = sprPaymentSummary.GetInputMap(InputMapMode.WhenFocused)
        inmap.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        inmap = sprAnnexureI.GetInputMap(InputMapMode.WhenFocused)
        inmap.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        inmap = sprAnnexureII.GetInputMap(InputMapMode.WhenFocused)
        inmap.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        ' The tab control is sized to the MDI parent minus 30, and the register grid is later
        ' sized to the tab minus 30.
        tab27D.Width = MDIParent1.Width - 30

        inmap = sprRegister.GetInputMap(InputMapMode.WhenFocused)
        inmap.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        tab27D.Width = MDIParent1.Width - 30


        ' Every button, the panel and the tab reuse the background image of
        ' frmAssesseeIndex.btnImage.
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnBulkExport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteSelected.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportRegister.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnGenerateCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreviewRegister.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSaveCustomNoAndStatus.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab27D.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab27D.BackgroundImageLayout = ImageLayout.Stretch
        sprRegister.Width = tab27D.Width - 30


        txtAY.Text = frmAssesseeIndex.cboFY.Text
        ' Today's date is written day first, with two-digit day and month and a four-digit year.
        mskDate.Text = CDate(Date.Today).ToString("dd/MM/yyyy")
        txtDeductorPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtTAN.Text = frmAssesseeIndex.txtTAN.Text
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        txtDeductorName.Text = strAssesseeName

        ' The address is built part by part, and ", " is added only when text already exists; for
        ' example, Flat "A", an empty Premises and Road "B" give "A, B".
        txtDeductorAddress.Text = ""
        If frmAssesseeIndex.txtFlat.Text <> "" Then
            txtDeductorAddress.Text = frmAssesseeIndex.txtFlat.Text
        End If
        If frmAssesseeIndex.txtPremises.Text <> "" Then
            If txtDeductorAddress.Text = "" Then
                txtDeductorAddress.Text = frmAssesseeIndex.txtPremises.Text
            Else
                txtDeductorAddress.Text = txtDeductorAddress.Text & ", " & frmAssesseeIndex.txtPremises.Text
            End If
        End If

        If frmAssesseeIndex.txtRoad.Text <> "" Then
            If txtDeductorAddress.Text = "" Then
                txtDeductorAddress.Text = frmAssesseeIndex.txtRoad.Text
            Else
                txtDeductorAddress.Text = txtDeductorAddress.Text & ", " & frmAssesseeIndex.txtRoad.Text
            End If
        End If
        If frmAssesseeIndex.txtArea.Text <> "" Then
            If txtDeductorAddress.Text = "" Then
                txtDeductorAddress.Text = frmAssesseeIndex.txtArea.Text
            Else
                txtDeductorAddress.Text = txtDeductorAddress.Text & ", " & frmAssesseeIndex.txtArea.Text
            End If
        End If
        ' The PIN counts as present only when it is neither empty nor the unfilled mask "______".
        ' City and district are added only in this branch, so with no PIN they are left out; city
        ' and district are joined by "," without a space.
        If frmAssesseeIndex.mskPIN.Text <> "" And frmAssesseeIndex.mskPIN.Text <> "______" Then
            If txtDeductorAddress.Text = "" Then
                txtDeductorAddress.Text = frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", " & "Pin-" & frmAssesseeIndex.mskPIN.Text
            Else
                txtDeductorAddress.Text = txtDeductorAddress.Text & ", " & frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", " & "Pin-" & frmAssesseeIndex.mskPIN.Text
            End If

        End If

        txtPersonResponsibleName.Text = frmAssesseeIndex.txtPRNAme.Text
        txtSonOrDaughterOf.Text = frmAssesseeIndex.txtPRFatherName.Text
        txtCapacity.Text = frmAssesseeIndex.txtPRDesignation.Text
        txtCITAddress.Text = frmAssesseeIndex.txtCITAddress.Text
        txtCITPin.Text = frmAssesseeIndex.txtCITPincode.Text
        txtCITCity.Text = frmAssesseeIndex.txtCITCity.Text

        ' Index 0 selects the first quarter in the list.
        cboQuarter.SelectedIndex = 0

        blnFormLoad = False
        ' Standard shows only Manual, Professional shows Manual and 27EQ and checks 27EQ, and
        ' Corporate shows all three and checks Corporate. If no flag is set, no button is checked
        ' here and no list is loaded.
        If blnETDSStandard = True Then
            radManual.Checked = True
            radManual.Visible = True
            rad27EQ.Visible = False
            radCorporate.Visible = False
        ElseIf blnETDSProfessional = True Then
            rad27EQ.Checked = True
            radManual.Visible = True
            radCorporate.Visible = False
            rad27EQ.Visible = True
        ElseIf blnETDSCorporate = True Then
            radCorporate.Checked = True
            radManual.Visible = True
            rad27EQ.Visible = True
            radCorporate.Visible = True
        End If

        ' iLeft and iTop are passed to Report.GetMargin under the key "Form27D" and then shown in
        ' the margin boxes. ExitPart then sets blnMarginChange to False, so it ends False after
        ' these values are filled in.
        Call Report.GetMargin("Form27D", iLeft, iTop)
        txtLeft.Text = iLeft
        txtTop.Text = iTop

        ' The assessee name is appended to the caption after "- ".
        Me.Text = Me.Text & "- " & strAssesseeName

ExitPart:
        blnMarginChange = False
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm133_27D  : frmForm133_27D_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart

    End Sub

    ''' <summary>
    ''' Empties the deductee fields, totals and certificate identifiers, and resets the three grids,
    ''' so that a source switch never shows data from the previous source.
    ''' </summary>
    Private Sub ClearForm27D()
        txtDeducteeName.Text = ""
        txtDeducteeAddress.Text = ""
        txtDeducteePAN.Text = ""

        ' Setting RowCount to 0 and then 5 drops every existing row and leaves five blank rows;
        ' the same is done for both annexure grids.
        sprPaymentSummary_Sheet1.RowCount = 0
        sprPaymentSummary_Sheet1.RowCount = 5

        sprAnnexureI_Sheet1.RowCount = 0
        sprAnnexureI_Sheet1.RowCount = 5
        sprAnnexureII_Sheet1.RowCount = 0
        sprAnnexureII_Sheet1.RowCount = 5

        txtTotalTaxDeducted.Text = ""
        txtTotalTaxDeposited.Text = ""
        txtTotalDepositedI.Text = ""
        txtTotalDepositedII.Text = ""

        txtAutoNumber.Text = ""
        txtCertificateNo.Text = ""
        cboCertificateStatus.SelectedIndex = -1
        lblCertificateID.Text = ""

    End Sub

    Private Sub LoadBranchCombo()
        '*********************************************
        'Purpose: To fill the Branch combo
        '*********************************************
        Dim strTemp As String
        On Error GoTo ErrPart

        ' The Boolean flag is compared with 0, so the branch controls are hidden whenever
        ' blnETDSCorporate is False.
        If blnETDSCorporate = 0 Then
            cboBranch.Visible = False
            lblBranch.Visible = False
        Else
            cboBranch.Visible = True
            lblBranch.Visible = True
        End If

        Dim tblBranch As DataTable
        ' Only distinct, non-null, non-empty branches of 27EQ deductees for this assessee are
        ' selected. The assessee number is placed in the SQL unquoted, so a non-numeric or empty
        ' label sends the query to ErrPart.
        strTemp = "Select Distinct Branch from TDS_DeducteeDetails where FormNo = '27EQ'" _
                  & " AND AssesseeNo = " & lblAssesseeNo.Text & " And Branch IS NOT NULL" _
                  & " And Branch <> '' Order by Branch"

        tblBranch = GetTable(strTemp)

        cboBranch.Items.Clear()
        ' The list always starts with "(All)", then the branches in alphabetical order, and ends
        ' with "(Blank)".
        cboBranch.Items.Add("(All)")
        Dim iCount As Long
        For iCount = 0 To tblBranch.Rows.Count - 1
            cboBranch.Items.Add(CStr(IIf(IsDBNull(tblBranch.Rows(iCount).Item("Branch")), "", tblBranch.Rows(iCount).Item("Branch"))))
        Next
        cboBranch.Items.Add("(Blank)")

ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm133_27D : LoadBranchCombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart

    End Sub

    Private Sub rad27EQ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad27EQ.CheckedChanged
        ' CheckedChanged fires both on the button being cleared and on the button being checked,
        ' so the clear step runs on both events, but reloading happens only on the button being
        ' checked.
        Call ClearForm27D()

        If rad27EQ.Checked = True Then
            btnGenerateCertificate.Text = "Generate Certificate"
            ' Clearing the branch selection empties cboBranch.Text, so LoadSavedList applies no
            ' branch filter.
            cboBranch.SelectedIndex = -1

            ' In 27EQ mode the branch selector is shown only in the corporate edition.
            If blnETDSCorporate = 0 Then
                cboBranch.Visible = False
                lblBranch.Visible = False
            Else
                cboBranch.Visible = True
                lblBranch.Visible = True
            End If
            ' The order here is acknowledgement, then saved list, then register; the same order is
            ' used in all three handlers.
            PopulateAcknowledgement()
            LoadSavedList()
            LoadRegister()
        End If

    End Sub



    Private Sub radManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radManual.CheckedChanged
        Call ClearForm27D()

        If radManual.Checked = True Then
            btnGenerateCertificate.Text = "Generate New Cert."
            cboBranch.SelectedIndex = -1
            ' Manual mode always hides the branch selector, so its saved list is never filtered by
            ' branch.
            lblBranch.Visible = False
            cboBranch.Visible = False
            PopulateAcknowledgement()
            LoadSavedList()
            LoadRegister()
        End If
    End Sub

    Private Sub radCorporate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCorporate.CheckedChanged
        Call ClearForm27D()

        If radCorporate.Checked = True Then
            btnGenerateCertificate.Text = "Generate Certificate"
            cboBranch.SelectedIndex = -1
            lblBranch.Visible = True
            cboBranch.Visible = True
            PopulateAcknowledgement()
            LoadSavedList()
            LoadRegister()
        End If
    End Sub

    Private Sub LoadSavedList()
        Dim tblSaved As DataTable
        Dim strSQL As String
        On Error GoTo ErrPart
        ' The data source is detached first, so when the query finds no rows the list stays empty
        ' instead of showing the previous results.
        cboCertificateList.DataSource = Nothing

        ' Single quotes in the AY and quarter text are doubled before being put into the SQL. The
        ' quarter uses only the last character of the combo text; for example, text ending in "3"
        ' gives 'Quarter-3'.
        strSQL = "Select CertificateID, " & _
                 " DeducteeName " & _
                 " From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & _
                 " And AY ='" & Me.txtAY.Text.Replace("'", "''") & "'" & _
                 " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1).Replace("'", "''") & "'"
        ' Each source maps to a stored CertificateGeneratedFrom value: 27EQ to '27EQ', Manual to
        ' 'Others' and Corporate to 'TCSComputation'. With no button checked, the routine exits
        ' and leaves the list empty.
        If rad27EQ.Checked = True Then
            strSQL = strSQL & " And CertificateGeneratedFrom = '27EQ'"
        ElseIf radManual.Checked = True Then
            strSQL = strSQL & " And CertificateGeneratedFrom = 'Others'"
        ElseIf radCorporate.Checked = True Then
            strSQL = strSQL & " And CertificateGeneratedFrom = 'TCSComputation'"
        Else
            Exit Sub
        End If

        ' A branch filter is added only for a real branch name; "(All)", "(Blank)" and an empty
        ' selection add no branch condition.
        If cboBranch.Text <> "(All)" And cboBranch.Text <> "(Blank)" And cboBranch.Text <> "" Then
            strSQL = strSQL & " And Branch = '" & cboBranch.Text.Replace("'", "''") & "'"
        End If
        strSQL = strSQL & " Order by DeducteeName"

        tblSaved = GetTable(strSQL)
        If tblSaved.Rows.Count > 0 Then
            ' DisplayMember and ValueMember are set before DataSource, so binding shows deductee
            ' names backed by certificate IDs. Index 0 then selects the first name alphabetically.
            cboCertificateList.DisplayMember = "DeducteeName"
            cboCertificateList.ValueMember = "CertificateID"
            cboCertificateList.DataSource = tblSaved
            cboCertificateList.SelectedIndex = 0
        End If

ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm133_27D : LoadSavedList " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart

    End Sub

End Class
