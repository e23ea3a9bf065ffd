' Prepares the Form 16A certificate screen and reloads its lists whenever the certificate source
' changes. On load it runs the table checks, styles the controls, copies deductor details from
' frmAssesseeIndex and builds a single address string. It then picks a source radio button based
' on the edition flags, and that selection raises the radio's CheckedChanged handler. Each handler
' clears the entry area and reloads the acknowledgement, saved-certificate and register lists.
' LoadSavedList filters TDS_Form16A by assessee, year, quarter, source and branch. LoadBranchCombo
' reads distinct branches through either a SQL Server or a MySQL reader, depending on blnIsMySql.
Imports FarPoint.Win.Spread
Partial Public Class frmForm131_16A
    Inherits System.Windows.Forms.Form

    Private Sub frmForm131_16A_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lngLeft As Short, lngTop As Short
        ' On success, control falls through to the ErrHandler label, which clears blnMarginChange
        ' and exits. Any error jumps to Err_Handler, shows a message and resumes at that same exit
        ' point.
        On Error GoTo Err_Handler

        ' The table and key checks run first, before any control reads from those tables.
        Call CheckTableTDS_Form16A()
        Call AddPrimaryKey()
        Call CheckTableTDS_Form16A_AnnexureI()
        Call CheckTableTDS_Form16A_AnnexureII()
        Call CheckTableTDS_Form16A_PaymentSummary()

        blnMarginChange = False
        ' blnFormLoad stays True until just before the source radio is chosen, so the quarter
        ' selection below is made while it is still set.
        blnFormLoad = True

        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        LoadBranchCombo()

        Dim im As InputMap
        im = New InputMap
        ' Maps F2 to start editing the current cell while the sheet has focus; each of the four
        ' sheets gets its own mapping.
        im = sprPaymentSummary.GetInputMap(InputMapMode.WhenFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

        im = sprAnnexureI.GetInputMap(InputMapMode.WhenFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

        im = sprAnnexureII.GetInputMap(InputMapMode.WhenFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)
        tab16A.Width = MDIParent1.Width - 30
        '---Register Tab---
        im = sprRegister.GetInputMap(InputMapMode.WhenFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

        tab16A.Width = MDIParent1.Width - 30

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        btnGenerateCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteSelected.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        tab16A.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab16A.BackgroundImageLayout = ImageLayout.Stretch
        sprRegister.Width = tab16A.Width - 30

        txtAY.Text = frmAssesseeIndex.cboFY.Text
        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
        txtDeductorPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtTAN.Text = frmAssesseeIndex.txtTAN.Text
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        txtDeductorName.Text = strAssesseeName

        ' Joins the non-empty address parts with ", " in the order flat, premises, road, area. For
        ' example, flat "12" and road "Main St" with an empty premises give "12, Main St".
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
        ' "______" is the unfilled PIN mask, so it counts as no PIN. City and district are only
        ' added when a PIN is present, and they are joined with "," but no space. Continuing the
        ' example, city "Pune", district "Pune" and PIN "411001" give "12, Main St, Pune,Pune,
        ' Pin-411001".
        If frmAssesseeIndex.mskPIN.Text <> "" And frmAssesseeIndex.mskPIN.Text <> "______" Then
            If txtDeductorAddress.Text = "" Then
                txtDeductorAddress.Text = frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", Pin-" & frmAssesseeIndex.mskPIN.Text
            Else
                txtDeductorAddress.Text = txtDeductorAddress.Text & ", " & frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", Pin-" & frmAssesseeIndex.mskPIN.Text
            End If
        End If

        txtPersonResponsibleName.Text = frmAssesseeIndex.txtPRNAme.Text
        txtSonOrDaughterOf.Text = frmAssesseeIndex.txtPRFatherName.Text
        txtCapacity.Text = frmAssesseeIndex.txtPRDesignation.Text
        txtCITAddress.Text = frmAssesseeIndex.txtCITAddress.Text
        txtCITCity.Text = frmAssesseeIndex.txtCITCity.Text

        ' Set while blnFormLoad is still True.
        cboQuarter.SelectedIndex = 0
        ' The Checked assignments below raise CheckedChanged whenever the value changes, so the
        ' chosen source's list loading runs here. That happens after blnFormLoad is cleared.
        blnFormLoad = False
        ' Standard shows only Manual, Professional defaults to 26Q and shows the three
        ' non-corporate choices, and Corporate defaults to Corporate and shows all five. If no
        ' flag is set, no radio is checked here.
        If blnETDSStandard = True Then
            radManual.Checked = True
            rad26Q.Visible = False
            rad27Q.Visible = False
            radCorporate.Visible = False
            radCorporateNonResidance.Visible = False
        ElseIf blnETDSProfessional = True Then
            rad26Q.Checked = True
            radManual.Visible = True
            rad26Q.Visible = True
            rad27Q.Visible = True
            radCorporate.Visible = False
            radCorporateNonResidance.Visible = False
        ElseIf blnETDSCorporate = True Then
            radCorporate.Checked = True
            radManual.Visible = True
            rad26Q.Visible = True
            rad27Q.Visible = True
            radCorporate.Visible = True
            radCorporateNonResidance.Visible = True
        End If

        ' The values left in lngLeft and lngTop after the call, zero if unchanged, fill the margin
        ' boxes.
        GetMargin("Form16A", lngLeft, lngTop)
        txtLeft.Text = lngLeft
        txtTop.Text = lngTop

        Me.Text = Me.Text & "- " & strAssesseeName

ErrHandler:
        blnMarginChange = False
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm131_16A  : frmForm131_16A_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler
    End Sub

    ''' <summary>
    ''' Resets the deductee entry area. Setting RowCount to 0 and then to 5 discards every row and
    ''' its contents, leaving five empty rows in each sheet.
    ''' </summary>
    Private Sub ClearForm16A()
        txtDeducteeName.Text = ""
        txtDeducteeAddress.Text = ""
        txtDeducteePAN.Text = ""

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

    ''' <summary>
    ''' The branch label and combo are visible only in the Corporate edition, but the list is filled
    ''' in every edition.
    ''' </summary>
    Private Sub LoadBranchCombo()
        Dim strSQL As String
        Dim rd As SqlClient.SqlDataReader
        Dim rdMysql As MySql.Data.MySqlClient.MySqlDataReader

        On Error GoTo Err_Handler

        If blnETDSCorporate = False Then
            cboBranch.Visible = False
            lblBranch.Visible = False
        Else
            cboBranch.Visible = True
            lblBranch.Visible = True
        End If

        ' Only non-empty branches of 26Q deductees for the current assessee are read, sorted by
        ' name. The assessee number is inserted into the query unquoted.
        strSQL = "Select Distinct Branch from TDS_DeducteeDetails where FormNo = '26Q'" _
                        & " AND AssesseeNo = " & lblAssesseeNo.Text & " And Branch IS NOT NULL And Branch <> '' Order by Branch"

        CheckDatabaseConnection()

        If Not blnIsMySql = True Then
            rd = GetReader(strSQL)
            cboBranch.Items.Clear()

            ' The list always begins with "(All)" and ends with "(Blank)", with the distinct
            ' branches between them.
            cboBranch.Items.Add("(All)")
            While (rd.Read())
                cboBranch.Items.Add(IIf(IsDBNull(rd("Branch")) = True, "", rd("Branch")).ToString)
            End While

            cboBranch.Items.Add("(Blank)")
            rd.Close()
        Else
            rdMysql = GetReaderMysql(strSQL)
            cboBranch.Items.Clear()
            cboBranch.Items.Add("(All)")
            While (rdMysql.Read())
                cboBranch.Items.Add(IIf(IsDBNull(rdMysql("Branch")) = True, "", rdMysql("Branch")).ToString)
            End While
            cboBranch.Items.Add("(Blank)")
            rdMysql.Close()
        End If

ErrHandler:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm131_16A : LoadBranchCombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler
    End Sub

    ''' <summary>
    ''' Runs on both check and uncheck, so the entry area is cleared either way. The branch controls
    ''' are set up and the lists reloaded only for the newly checked button.
    ''' </summary>
    Private Sub rad26Q_CheckedChanged(sender As Object, e As EventArgs) Handles rad26Q.CheckedChanged
        Call ClearForm16A()

        If rad26Q.Checked = True Then
            btnGenerateCertificate.Text = "Generate Certificate"
            cboBranch.SelectedIndex = -1
            ' The branch choice and the export-file branch option are offered for 26Q only in the
            ' Corporate edition.
            If blnETDSCorporate = False Then
                cboBranch.Visible = False
                lblBranch.Visible = False
                chkUseBranchNameInExportFile.Visible = False
            Else
                cboBranch.Visible = True
                lblBranch.Visible = True
                chkUseBranchNameInExportFile.Visible = True
            End If
            PopulateAcknowledgement()
            LoadSavedList()
            LoadRegister()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one clears the entry area only when its button becomes
    ''' checked. Branch controls are always hidden for 27Q.
    ''' </summary>
    Private Sub rad27Q_CheckedChanged(sender As Object, e As EventArgs) Handles rad27Q.CheckedChanged
        If rad27Q.Checked = True Then
            btnGenerateCertificate.Text = "Generate Certificate"
            cboBranch.SelectedIndex = -1
            lblBranch.Visible = False
            cboBranch.Visible = False

            Call ClearForm16A()
            PopulateAcknowledgement()
            LoadSavedList()
            LoadRegister()
        End If
    End Sub

    ''' <summary>
    ''' Manual certificates hide the branch controls, and the button caption changes to creating a
    ''' new certificate.
    ''' </summary>
    Private Sub radManual_CheckedChanged(sender As Object, e As EventArgs) Handles radManual.CheckedChanged
        Call ClearForm16A()
        If radManual.Checked = True Then
            btnGenerateCertificate.Text = "Generate New Cert."

            cboBranch.SelectedIndex = -1
            lblBranch.Visible = False
            cboBranch.Visible = False

            PopulateAcknowledgement()
            LoadSavedList()
            LoadRegister()
        End If
    End Sub

    ''' <summary>
    ''' Corporate certificates show the branch combo and the export-file branch option.
    ''' </summary>
    Private Sub radCorporate_CheckedChanged(sender As Object, e As EventArgs) Handles radCorporate.CheckedChanged
        Call ClearForm16A()
        If radCorporate.Checked = True Then
            btnGenerateCertificate.Text = "Generate New Cert."

            cboBranch.SelectedIndex = -1
            lblBranch.Visible = True
            cboBranch.Visible = True
            chkUseBranchNameInExportFile.Visible = True

            PopulateAcknowledgement()
            LoadSavedList()
            LoadRegister()
        End If
    End Sub

    ''' <summary>
    ''' Shows the branch combo but leaves the export-file branch option as it was.
    ''' </summary>
    Private Sub radCorporateNonResidance_CheckedChanged(sender As Object, e As EventArgs) Handles radCorporateNonResidance.CheckedChanged
        Call ClearForm16A()
        If radCorporateNonResidance.Checked = True Then
            btnGenerateCertificate.Text = "Generate New Cert."

            cboBranch.SelectedIndex = -1
            lblBranch.Visible = True
            cboBranch.Visible = True

            PopulateAcknowledgement()
            LoadSavedList()
            LoadRegister()
        End If
    End Sub

    ''' <summary>
    ''' Fills cboCertificateList with the saved certificates for the current assessee, year,
    ''' quarter, source and branch. Each item displays the deductee name and carries the
    ''' CertificateID.
    ''' </summary>
    Private Sub LoadSavedList()
        Dim strSQL As String, dt As New DataTable
        On Error GoTo Err_Handler

        ' Unbinding first leaves the combo empty when the query returns no rows.
        cboCertificateList.DataSource = Nothing
        CheckDatabaseConnection()

        ' The quarter is taken from the last character of the quarter text, so text ending in "3"
        ' filters on 'Quarter-3'.
        strSQL = "Select CertificateID,  DeducteeName  From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "'" _
                                & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"

        ' Each radio maps to a stored CertificateGeneratedFrom value. If no radio is checked, the
        ' method exits without loading anything.
        If rad26Q.Checked Then
            strSQL = strSQL & " And CertificateGeneratedFrom = '26Q'"
        ElseIf rad27Q.Checked Then
            strSQL = strSQL & " And CertificateGeneratedFrom = '27Q'"
        ElseIf radManual.Checked Then
            strSQL = strSQL & " And CertificateGeneratedFrom = 'Others'"
        ElseIf radCorporate.Checked Then
            strSQL = strSQL & " And CertificateGeneratedFrom = 'NonSalaryComputation'"
        ElseIf radCorporateNonResidance.Checked Then
            strSQL = strSQL & " And CertificateGeneratedFrom = 'NonResidenceComputation'"
        Else
            Exit Sub
        End If

        ' Only a specific branch adds a filter, with single quotes doubled. "(All)", "(Blank)" and
        ' an empty selection all return every branch.
        If cboBranch.Text <> "(All)" And cboBranch.Text <> "(Blank)" And cboBranch.Text <> "" Then
            strSQL = strSQL & " And Branch = '" & Replace(cboBranch.Text, "'", "''") & "'"
        End If

        strSQL = strSQL & " Order by DeducteeName"

        dt = Connect.GetTable(strSQL)

        If dt.Rows.Count > 0 Then
            ' The members are set before DataSource, and the first certificate is selected once
            ' the list is bound.
            cboCertificateList.DisplayMember = "DeducteeName"
            cboCertificateList.ValueMember = "CertificateID"
            cboCertificateList.DataSource = dt
            cboCertificateList.SelectedIndex = 0
        End If

ErrHandler:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm131_16A : LoadSavedList " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler
    End Sub

End Class
