' Prepares a TCS certificate form. On load it calls four table-check routines, copies the
' deductor, responsible-person and CIT details from frmAssesseeIndex into header fields, and
' restores the saved print margins. The quarter combo and three source radio buttons (27EQ,
' Manual, Corporate) each drive the same refresh chain: PopulateAcknowledgement, then
' LoadSavedList, then LoadRegister. The three radio handlers also call ClearForm27D first. The
' shared flag blnFormLoad stays True while the header is filled, so selecting the first quarter
' during load sets the period dates but skips the refresh chain.
Imports System.Net.Mail
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Imports CrystalDecisions.Shared
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread.Model
Partial Public Class frmForm27D
    Inherits System.Windows.Forms.Form

    Private Sub frmForm27D_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error jumps to ERR1, which shows the message and resumes at EXIT1. Everything after
        ' the failing step is skipped.
        On Error GoTo ERR1

        CheckTableTDS_Form27D()
        CheckTableTDS_Form27D_AnnexureI()
        CheckTableTDS_Form27D_AnnexureII()
        CheckTableTDS_Form27D_PaymentSummary()

        blnMarginChange = False
        ' This must be set before cboQuarter.SelectedIndex is assigned below, because that
        ' assignment raises SelectedIndexChanged, and the handler returns early while this flag is
        ' True.
        blnFormLoad = True

        Me.MdiParent = MDIParent1


        LoadBranchCombo()

        ' The new InputMap is replaced straight away by each grid's own focused map, in which F2
        ' is bound to StartEditing.
        Dim imap As New FarPoint.Win.Spread.InputMap
        imap = Me.sprPaymentSummary.GetInputMap(InputMapMode.WhenFocused)
        imap.Put(New Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        imap = Me.sprAnnexureI.GetInputMap(InputMapMode.WhenFocused)
        imap.Put(New Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        imap = Me.sprAnnexureII.GetInputMap(InputMapMode.WhenFocused)
        imap.Put(New Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        tab27D.Width = MDIParent1.Width - 30

        imap = Me.sprRegister.GetInputMap(InputMapMode.WhenFocused)
        imap.Put(New Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        tab27D.Width = MDIParent1.Width - 30

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        btnBulkExport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        btnDeleteSelected.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        btnExportRegister.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        btnGenerateCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        btnPreviewRegister.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        btnSaveCustomNoAndStatus.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()

        tab27D.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
        tab27D.BackgroundImageLayout = ImageLayout.Stretch

        ' The tab is 30 less than the MDI parent's width, so the register grid ends up 60 narrower
        ' than the parent.
        sprRegister.Width = tab27D.Width - 30

        ' The assessment year is built from characters 5 to 8 of the FY text. For example,
        ' "2023-2024" gives "2024" and then "2024-2025". FY text shorter than 9 characters raises
        ' an error and sends control to ERR1.
        txtAY.Text = frmAssesseeIndex.cboFY.Text.Substring(5, 4) & "-" & Val(frmAssesseeIndex.cboFY.Text.Substring(5, 4)) + 1

        mskDate.Text = DateTime.Today.ToString("dd/MM/yyyy")
        txtDeductorPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtTAN.Text = frmAssesseeIndex.txtTAN.Text
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        txtDeductorName.Text = strAssesseeName
        txtDeductorAddress.Text = ""

        ' The address is built from Flat, Premises, Road and Area. Each non-empty part is appended
        ' after ", ", and the first non-empty part starts the text without a separator.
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
        ' City and district are added only when the PIN has been entered; "______" is treated as
        ' an empty mask. Example: Flat "12", Road "MG Road" and PIN "400001" give "12, MG Road,
        ' city,district, Pin-400001".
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
        txtCITPin.Text = frmAssesseeIndex.txtCITPincode.Text
        txtCITCity.Text = frmAssesseeIndex.txtCITCity.Text

        ' This raises cboQuarter_SelectedIndexChanged, which fills txtQuarter and the Q1 period
        ' dates. It stops before the database queries because blnFormLoad is still True.
        cboQuarter.SelectedIndex = 0
        blnFormLoad = False

        ' The edition flag decides which sources are offered: Standard shows only Manual,
        ' Professional shows Manual and 27EQ, and Corporate shows all three. Checking the default
        ' radio raises its CheckedChanged handler, which runs the refresh chain now that
        ' blnFormLoad is False. If no flag is set, no radio is checked and nothing is loaded.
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


        Dim LeftMargin As Int16, TopMargin As Int16

        ' The Form27D margins are read here and shown as text in txtLeft and txtTop.
        Report.GetMargin("Form27D", LeftMargin, TopMargin)

        txtLeft.Text = Convert.ToString(LeftMargin)
        txtTop.Text = Convert.ToString(TopMargin)
        Me.Text = Me.Text & "- " & strAssesseeName
EXIT1:
        ' This line runs on both the normal and the error path, so blnMarginChange always ends
        ' False after load.
        blnMarginChange = False

        Exit Sub
ERR1:
        MsgBox("Error at frmForm27D  : frmForm27D_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EXIT1
    End Sub

    ''' <summary>
    ''' Setting RowCount to 0 and then 5 discards every existing row, so each grid restarts with
    ''' five blank rows.
    ''' </summary>
    Private Sub ClearForm27D()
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
    ''' The branch combo is shown only in the Corporate edition. Its list is "(All)" first, then the
    ''' distinct non-empty branches of this assessee's 27EQ deductee rows in sorted order, then
    ''' "(Blank)". With no branches, only the two fixed entries appear.
    ''' </summary>
    Private Sub LoadBranchCombo()
        Dim strSQL As String
        Dim tblBranch As DataTable
        Dim i As Int64
        On Error GoTo LoadBranchCombo_Error

        If blnETDSCorporate = False Then
            cboBranch.Visible = False
            lblBranch.Visible = False
        Else
            cboBranch.Visible = True
            lblBranch.Visible = True
        End If

        strSQL = "Select Distinct Branch " _
                & "from TDS_DeducteeDetails " _
                & "where FormNo = '27EQ' AND AssesseeNo = " & lblAssesseeNo.Text & " And Branch IS NOT NULL And Branch <> '' " _
                & "Order by Branch"

        tblBranch = GetTable(strSQL)

        cboBranch.Items.Clear()
        cboBranch.Items.Add("(All)")
        For i = 0 To tblBranch.Rows.Count - 1
            cboBranch.Items.Add(IIf(IsDBNull(tblBranch.Rows(i).Item("Branch")), "", tblBranch.Rows(i).Item("Branch")).ToString)
        Next i
        cboBranch.Items.Add("(Blank)")


LoadBranchCombo_End:
        Exit Sub
LoadBranchCombo_Error:
        MsgBox("Error at frmForm27D : LoadBranchCombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume LoadBranchCombo_End
    End Sub

    ''' <summary>
    ''' Unchecking the previously selected radio also raises its handler, so the form is cleared on
    ''' both events. Only the radio that becomes checked reloads the data.
    ''' </summary>
    Private Sub rad27EQ_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rad27EQ.CheckedChanged
        ClearForm27D()
        If rad27EQ.Checked = True Then
            btnGenerateCertificate.Text = "Generate Certificate"
            ' Clearing the selection means no single branch is chosen, so LoadSavedList adds no
            ' branch filter.
            cboBranch.SelectedIndex = -1
            If blnETDSCorporate = False Then
                cboBranch.Visible = False
                lblBranch.Visible = False
            Else
                cboBranch.Visible = True
                lblBranch.Visible = True
            End If
            PopulateAcknowledgement()
            LoadSavedList()
            LoadRegister()
        End If

    End Sub


    ''' <summary>
    ''' Manual certificates hide the branch picker whatever the edition, and the button caption
    ''' marks new certificates.
    ''' </summary>
    Private Sub radManual_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radManual.CheckedChanged
        ClearForm27D()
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
    ''' Corporate shows the branch picker unconditionally; this radio is visible only in the
    ''' Corporate edition.
    ''' </summary>
    Private Sub radCorporate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radCorporate.CheckedChanged
        ClearForm27D()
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

    ''' <summary>
    ''' The data source is detached first, so when the query returns no rows the combo stays empty
    ''' instead of keeping the previous quarter's list.
    ''' </summary>
    Private Sub LoadSavedList()
        Dim strSQL As String
        Dim tblList As DataTable

        On Error GoTo LoadSavedList_Error

        cboCertificateList.DataSource = Nothing
        ' The quarter is rebuilt from the last character of the combo text. For example, "Q3"
        ' becomes 'Quarter-3'.
        strSQL = "Select CertificateID, " _
                & " DeducteeName " _
                & " From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"

        ' Each radio maps to a stored source value: 27EQ to '27EQ', Manual to 'Others' and
        ' Corporate to 'TCSComputation'. With no radio checked, the method exits without loading.
        If rad27EQ.Checked = True Then
            strSQL = strSQL & " And CertificateGeneratedFrom = '27EQ'"
        ElseIf radManual.Checked = True Then
            strSQL = strSQL & " And CertificateGeneratedFrom = 'Others'"
        ElseIf radCorporate.Checked = True Then
            strSQL = strSQL & " And CertificateGeneratedFrom = 'TCSComputation'"
        Else
            Exit Sub
        End If
        ' "(All)", "(Blank)" and an empty selection add no branch condition. A real branch name is
        ' quoted with its apostrophes doubled.
        If (cboBranch.Text <> "(All)" And cboBranch.Text <> "(Blank)" And cboBranch.Text <> "") Then
            strSQL = strSQL & " And Branch = '" & Replace(cboBranch.Text, "'", "''") & "'"
        End If

        strSQL = strSQL & " Order by DeducteeName"
        tblList = GetTable(strSQL)

        If tblList.Rows.Count > 0 Then
            ' DisplayMember and ValueMember are set before DataSource. The combo then lists
            ' deductee names, carries CertificateID as its value, and selects the first
            ' certificate.
            cboCertificateList.DisplayMember = "DeducteeName"
            cboCertificateList.ValueMember = "CertificateID"
            cboCertificateList.DataSource = tblList
            cboCertificateList.SelectedIndex = 0
        End If

LoadSavedList_End:
        Exit Sub
LoadSavedList_Error:
        MsgBox("Error at frmForm27D : LoadSavedList " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume LoadSavedList_End
    End Sub

    Private Sub cboQuarter_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboQuarter.SelectedIndexChanged
        txtQuarter.Text = cboQuarter.Text
        ' Q1 to Q3 use the first four characters of the FY text (the starting year), while Q4 uses
        ' the last four. For example, FY "2023-2024" with Q4 gives 01-01-2024 to 31-03-2024. Any
        ' other text gives the whole year, 01-04 to 31-03.
        Select Case cboQuarter.Text
            Case "Q1"
                mskPeriodFrom.Text = "01-04-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "30-06-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)
            Case "Q2"
                mskPeriodFrom.Text = "01-07-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "30-09-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)
            Case "Q3"
                mskPeriodFrom.Text = "01-10-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "31-12-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)
            Case "Q4"
                mskPeriodFrom.Text = "01-01-" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "31-03-" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)
            Case Else
                mskPeriodFrom.Text = "01-04-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "31-03-" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)
        End Select
        ' During form load only the dates are set; the refresh chain waits until blnFormLoad is
        ' False.
        If blnFormLoad = True Then Exit Sub
        PopulateAcknowledgement()
        LoadSavedList()
        LoadRegister()
    End Sub

    ''' <summary>
    ''' The receipt and acknowledgement numbers come from this assessee's original Form 27EQ return
    ''' for the FY. Here the quarter is matched on the combo text as-is, such as "Q1", unlike the
    ''' "Quarter-n" form used by LoadSavedList.
    ''' </summary>
    Private Sub PopulateAcknowledgement()
        Dim strSQL As String
        Dim tblSavedForms As DataTable
        Dim i As Integer

        On Error GoTo PopulateAcknowledgement_Error
        i = 0
        strSQL = "Select Quarter, AckNo, ReceiptNo from TDS_ReturnDetails " _
                & " Where AssesseeNo = " & lblAssesseeNo.Text & " And FY ='" & frmAssesseeIndex.cboFY.Text & "' And ReturnStatus = 'Original Return Filed' And TDSForm ='Form 27EQ' And Quarter = '" & cboQuarter.Text & "'"

        tblSavedForms = GetTable(strSQL)

        ' Only the first matching row is used. When no row matches, both fields are blanked so
        ' values from another quarter are not left showing.
        If tblSavedForms.Rows.Count > 0 Then

            txtReceiptNumber.Text = tblSavedForms.Rows(0).Item("ReceiptNo").ToString
            txtPRN.Text = tblSavedForms.Rows(0).Item("AckNo").ToString

        Else
            txtReceiptNumber.Text = ""
            txtPRN.Text = ""
        End If

PopulateAcknowledgement_End:

        Exit Sub

PopulateAcknowledgement_Error:
        MsgBox("Error at frmForm27D : PopulateAcknowledgement " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PopulateAcknowledgement_End
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
