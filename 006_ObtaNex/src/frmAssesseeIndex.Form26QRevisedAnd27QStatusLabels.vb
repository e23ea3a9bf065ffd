' Opens the Form 26Q and Form 27Q return editors for the assessee shown on this index form, and
' copies the deductor's contact details into the responsible-person fields. Each label click
' creates a new editor as a child of this form's own MDI parent, preset to a fixed quarter and
' return type. Access depends on the shared blnEnablePasswordSecurity and strAccessLevel values.
' For non-Admin users with security on, it also depends on the string GetModulePermission returns
' for "26Q" or "27Q". Every opening path uses the same call order: raise blnDirectLoad, attach and
' Show, set quarter and return type, lower blnDirectLoad, then call LoadFormData.
Imports FarPoint.Win
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports System.Web.UI.WebControls
Imports System.Net.Mail
Imports System.Runtime.Serialization.Formatters.Binary
Imports FarPoint.Win.Spread
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports Microsoft.mshtml

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens Form 26Q on quarter Q2 with return type Revised. There are four outcomes. With
    ''' security off or an Admin user, or with permission "Yes", the form opens with full controls.
    ''' With "No" or an empty string, a message is shown and nothing opens. With "Read Only", the
    ''' form opens and then its action buttons are disabled and both grids are locked. Any other
    ''' permission string reaches the inner Else and also gets full controls.
    ''' </summary>
    Private Sub lbl26Q2R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl26Q2R.Click
        ' And evaluates both operands, but both are plain reads, so nothing depends on
        ' short-circuiting. Admin users skip the permission lookup entirely, as does everyone when
        ' blnEnablePasswordSecurity is False; both go to the outer Else.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            ' Permission is looked up by module key only, so every 26Q label checks "26Q" whatever
            ' its quarter or return type. This lookup cannot grant access to one quarter alone.
            strPermission = GetModulePermission("26Q")
            If strPermission = "Yes" Then
                Dim frmForm26Q As New frmForm26Q()
                ' blnDirectLoad is set True before Show and set True again after it, so it stays
                ' True across Show and the quarter and return-type writes. It is lowered only just
                ' before the explicit LoadFormData call. Moving any of these assignments changes
                ' which of those steps see the flag as True.
                frmForm26Q.blnDirectLoad = True
                ' MdiParent is taken from this form, so the editor opens as a sibling window in
                ' the same MDI container. Each click creates a new instance without checking for
                ' one already open, so repeated clicks open several editors.
                frmForm26Q.MdiParent = Me.MdiParent
                ' The assessee is handed over by writing into the child's labels. lnAssesseeNo
                ' goes into lblAssesseeNo, and the old number is copied from this form's own
                ' lblOldAssesseeNo. Both are written before Show, so they are set before the form
                ' first appears.
                frmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm26Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm26Q.Show()
                frmForm26Q.blnDirectLoad = True
                ' The quarter and return type are written as combo-box Text while blnDirectLoad is
                ' still True.
                frmForm26Q.cboQuarter.Text = "Q2"
                frmForm26Q.cboReturnType.Text = "Revised"
                frmForm26Q.blnDirectLoad = False
                ' LoadFormData runs right after blnDirectLoad is cleared, with "Q2" and "Revised"
                ' already in the two combo boxes.
                frmForm26Q.LoadFormData()
                ' BringToFront after loading places the new editor above the other MDI children.
                frmForm26Q.BringToFront()
            ElseIf strPermission = "No" Or strPermission = "" Then
                MsgBox("You don't have permission for Form 26Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermission = "Read Only" Then

                ' The read-only path builds and loads the form exactly as the full-access path
                ' does and restricts it only afterwards. The data is therefore already loaded and
                ' the form visible when the restrictions are applied.
                Dim frmForm26Q As New frmForm26Q()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.MdiParent = Me.MdiParent
                frmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm26Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm26Q.Show()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.cboQuarter.Text = "Q2"
                frmForm26Q.cboReturnType.Text = "Revised"
                frmForm26Q.blnDirectLoad = False
                frmForm26Q.LoadFormData()
                frmForm26Q.BringToFront()
                ' These Enabled writes come after LoadFormData and BringToFront, so they are the
                ' last values this handler sets on the buttons. They cover save, import, export,
                ' print, preview, download, verification and validation. A new button on the
                ' editor stays enabled for read-only users unless it is also disabled in each
                ' read-only block of this class.
                frmForm26Q.btnCalculateInterest.Enabled = False
                frmForm26Q.btnCalculateInterest2.Enabled = False
                frmForm26Q.btnCopyAddress.Enabled = False
                frmForm26Q.btnDeducteeMaster.Enabled = False
                frmForm26Q.btnDownloadChallan.Enabled = False
                frmForm26Q.btnDownloadChallanIE.Enabled = False
                frmForm26Q.btnDownloadConsolidateFile.Enabled = False
                frmForm26Q.btnDummyEntry.Enabled = False
                frmForm26Q.btnETDS.Enabled = False
                frmForm26Q.btnExportChallanExcel.Enabled = False
                frmForm26Q.btnExportInterest.Enabled = False
                frmForm26Q.btnExportTDSExcel.Enabled = False
                frmForm26Q.btnFillFromChallan.Enabled = False
                frmForm26Q.btnFillFromMaster.Enabled = False
                frmForm26Q.btnForm27A.Enabled = False
                frmForm26Q.btnImportChallanExcel.Enabled = False
                frmForm26Q.btnImportTDSExcel.Enabled = False
                frmForm26Q.btnImportTextFile.Enabled = False
                frmForm26Q.btnOpenError.Enabled = False
                frmForm26Q.btnPreview.Enabled = False
                frmForm26Q.btnPreviewPrintChallan.Enabled = False
                frmForm26Q.btnPreviewPrintInterest.Enabled = False
                frmForm26Q.btnPreviewTDS.Enabled = False
                frmForm26Q.btnPrint.Enabled = False
                frmForm26Q.btnRefreshTotal.Enabled = False
                frmForm26Q.btnSave.Enabled = False
                frmForm26Q.btnTDSRemoveSplChar.Enabled = False
                frmForm26Q.btnValidateData.Enabled = False
                frmForm26Q.btnVerifyChallan.Enabled = False
                frmForm26Q.btnVerifyPAN.Enabled = False

                ' Setting both FarPoint sheets to OperationMode.ReadOnly stops cell editing in the
                ' challan and TDS grids. This covers typing directly into cells, which does not go
                ' through any button.
                frmForm26Q.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                frmForm26Q.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

                ' From here to the end of the procedure, run-time errors are ignored, so a failure
                ' while clearing either context menu does not surface. Only the two following
                ' statements are affected; the earlier restrictions still raise errors normally.
                On Error Resume Next
                ' Clearing ContextMenu on both spread controls removes any right-click menu
                ' assigned to the challan and TDS grids.
                frmForm26Q.sprChallan.ContextMenu = Nothing
                frmForm26Q.sprTDS.ContextMenu = Nothing
            Else
                ' Permission strings other than "Yes", "No", "" and "Read Only" land here and get
                ' the same full-access form as "Yes".
                Dim frmForm26Q As New frmForm26Q()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.MdiParent = Me.MdiParent
                frmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm26Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm26Q.Show()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.cboQuarter.Text = "Q2"
                frmForm26Q.cboReturnType.Text = "Revised"
                frmForm26Q.blnDirectLoad = False
                frmForm26Q.LoadFormData()
                frmForm26Q.BringToFront()
            End If
        Else
            ' Reached when security is off or the user is Admin. No permission lookup is made, and
            ' the form opens with full controls.
            Dim frmForm26Q As New frmForm26Q()
            frmForm26Q.blnDirectLoad = True
            frmForm26Q.MdiParent = Me.MdiParent
            frmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
            frmForm26Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
            frmForm26Q.Show()
            frmForm26Q.blnDirectLoad = True
            frmForm26Q.cboQuarter.Text = "Q2"
            frmForm26Q.cboReturnType.Text = "Revised"
            frmForm26Q.blnDirectLoad = False
            frmForm26Q.LoadFormData()
            frmForm26Q.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Q2 revised handler, but presets quarter Q3. It still uses return type
    ''' Revised and permission key "26Q".
    ''' </summary>
    Private Sub lbl26Q3R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl26Q3R.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            ' Uses the same "26Q" key as the Q2 handler, so one permission setting governs both
            ' labels.
            strPermission = GetModulePermission("26Q")
            If strPermission = "Yes" Then
                Dim frmForm26Q As New frmForm26Q()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.MdiParent = Me.MdiParent
                frmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm26Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm26Q.Show()
                frmForm26Q.blnDirectLoad = True
                ' Only this quarter text differs between the three revised 26Q handlers. Each
                ' handler holds four copies of the opening sequence, and all of them must be
                ' changed together to keep the paths consistent.
                frmForm26Q.cboQuarter.Text = "Q3"
                frmForm26Q.cboReturnType.Text = "Revised"
                frmForm26Q.blnDirectLoad = False
                frmForm26Q.LoadFormData()
                frmForm26Q.BringToFront()
            ElseIf strPermission = "No" Or strPermission = "" Then
                ' The denial message is the same one used by every 26Q label; only the 27Q
                ' handlers use different text.
                MsgBox("You don't have permission for Form 26Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermission = "Read Only" Then

                ' Read-only Q3 path: the full-access sequence runs first, and the restrictions
                ' follow.
                Dim frmForm26Q As New frmForm26Q()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.MdiParent = Me.MdiParent
                frmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm26Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm26Q.Show()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.cboQuarter.Text = "Q3"
                frmForm26Q.cboReturnType.Text = "Revised"
                frmForm26Q.blnDirectLoad = False
                frmForm26Q.LoadFormData()
                frmForm26Q.BringToFront()
                ' The same button set as in the Q2 read-only block is disabled here, in the same
                ' order.
                frmForm26Q.btnCalculateInterest.Enabled = False
                frmForm26Q.btnCalculateInterest2.Enabled = False
                frmForm26Q.btnCopyAddress.Enabled = False
                frmForm26Q.btnDeducteeMaster.Enabled = False
                frmForm26Q.btnDownloadChallan.Enabled = False
                frmForm26Q.btnDownloadChallanIE.Enabled = False
                frmForm26Q.btnDownloadConsolidateFile.Enabled = False
                frmForm26Q.btnDummyEntry.Enabled = False
                frmForm26Q.btnETDS.Enabled = False
                frmForm26Q.btnExportChallanExcel.Enabled = False
                frmForm26Q.btnExportInterest.Enabled = False
                frmForm26Q.btnExportTDSExcel.Enabled = False
                frmForm26Q.btnFillFromChallan.Enabled = False
                frmForm26Q.btnFillFromMaster.Enabled = False
                frmForm26Q.btnForm27A.Enabled = False
                frmForm26Q.btnImportChallanExcel.Enabled = False
                frmForm26Q.btnImportTDSExcel.Enabled = False
                frmForm26Q.btnImportTextFile.Enabled = False
                frmForm26Q.btnOpenError.Enabled = False
                frmForm26Q.btnPreview.Enabled = False
                frmForm26Q.btnPreviewPrintChallan.Enabled = False
                frmForm26Q.btnPreviewPrintInterest.Enabled = False
                frmForm26Q.btnPreviewTDS.Enabled = False
                frmForm26Q.btnPrint.Enabled = False
                frmForm26Q.btnRefreshTotal.Enabled = False
                frmForm26Q.btnSave.Enabled = False
                frmForm26Q.btnTDSRemoveSplChar.Enabled = False
                frmForm26Q.btnValidateData.Enabled = False
                frmForm26Q.btnVerifyChallan.Enabled = False
                frmForm26Q.btnVerifyPAN.Enabled = False

                ' Both grids are locked as in the Q2 handler, so Q3 read-only users cannot edit
                ' challan or TDS cells either.
                frmForm26Q.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                frmForm26Q.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

                ' Error suppression again covers only the two context-menu assignments that end
                ' this branch.
                On Error Resume Next
                frmForm26Q.sprChallan.ContextMenu = Nothing
                frmForm26Q.sprTDS.ContextMenu = Nothing
            Else
                ' Unrecognised permission strings fall through to full access for Q3 as well.
                Dim frmForm26Q As New frmForm26Q()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.MdiParent = Me.MdiParent
                frmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm26Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm26Q.Show()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.cboQuarter.Text = "Q3"
                frmForm26Q.cboReturnType.Text = "Revised"
                frmForm26Q.blnDirectLoad = False
                frmForm26Q.LoadFormData()
                frmForm26Q.BringToFront()
            End If
        Else
            ' Security off or Admin level: Q3 revised opens directly with full controls.
            Dim frmForm26Q As New frmForm26Q()
            frmForm26Q.blnDirectLoad = True
            frmForm26Q.MdiParent = Me.MdiParent
            frmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
            frmForm26Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
            frmForm26Q.Show()
            frmForm26Q.blnDirectLoad = True
            frmForm26Q.cboQuarter.Text = "Q3"
            frmForm26Q.cboReturnType.Text = "Revised"
            frmForm26Q.blnDirectLoad = False
            frmForm26Q.LoadFormData()
            frmForm26Q.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the other revised 26Q handlers, preset to quarter Q4.
    ''' </summary>
    Private Sub lbl26Q4R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl26Q4R.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            ' The Q4 label is still governed by the single "26Q" permission.
            strPermission = GetModulePermission("26Q")
            If strPermission = "Yes" Then
                Dim frmForm26Q As New frmForm26Q()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.MdiParent = Me.MdiParent
                frmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm26Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm26Q.Show()
                frmForm26Q.blnDirectLoad = True
                ' "Q4" is written while blnDirectLoad is True, before the flag is lowered and
                ' LoadFormData runs.
                frmForm26Q.cboQuarter.Text = "Q4"
                frmForm26Q.cboReturnType.Text = "Revised"
                frmForm26Q.blnDirectLoad = False
                frmForm26Q.LoadFormData()
                frmForm26Q.BringToFront()
            ElseIf strPermission = "No" Or strPermission = "" Then
                MsgBox("You don't have permission for Form 26Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermission = "Read Only" Then

                ' Read-only Q4 path: the form is built and loaded first, then restricted.
                Dim frmForm26Q As New frmForm26Q()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.MdiParent = Me.MdiParent
                frmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm26Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm26Q.Show()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.cboQuarter.Text = "Q4"
                frmForm26Q.cboReturnType.Text = "Revised"
                frmForm26Q.blnDirectLoad = False
                frmForm26Q.LoadFormData()
                frmForm26Q.BringToFront()
                ' The restricted button list matches the Q2 and Q3 read-only blocks.
                frmForm26Q.btnCalculateInterest.Enabled = False
                frmForm26Q.btnCalculateInterest2.Enabled = False
                frmForm26Q.btnCopyAddress.Enabled = False
                frmForm26Q.btnDeducteeMaster.Enabled = False
                frmForm26Q.btnDownloadChallan.Enabled = False
                frmForm26Q.btnDownloadChallanIE.Enabled = False
                frmForm26Q.btnDownloadConsolidateFile.Enabled = False
                frmForm26Q.btnDummyEntry.Enabled = False
                frmForm26Q.btnETDS.Enabled = False
                frmForm26Q.btnExportChallanExcel.Enabled = False
                frmForm26Q.btnExportInterest.Enabled = False
                frmForm26Q.btnExportTDSExcel.Enabled = False
                frmForm26Q.btnFillFromChallan.Enabled = False
                frmForm26Q.btnFillFromMaster.Enabled = False
                frmForm26Q.btnForm27A.Enabled = False
                frmForm26Q.btnImportChallanExcel.Enabled = False
                frmForm26Q.btnImportTDSExcel.Enabled = False
                frmForm26Q.btnImportTextFile.Enabled = False
                frmForm26Q.btnOpenError.Enabled = False
                frmForm26Q.btnPreview.Enabled = False
                frmForm26Q.btnPreviewPrintChallan.Enabled = False
                frmForm26Q.btnPreviewPrintInterest.Enabled = False
                frmForm26Q.btnPreviewTDS.Enabled = False
                frmForm26Q.btnPrint.Enabled = False
                frmForm26Q.btnRefreshTotal.Enabled = False
                frmForm26Q.btnSave.Enabled = False
                frmForm26Q.btnTDSRemoveSplChar.Enabled = False
                frmForm26Q.btnValidateData.Enabled = False
                frmForm26Q.btnVerifyChallan.Enabled = False
                frmForm26Q.btnVerifyPAN.Enabled = False

                ' Sheet-level ReadOnly mode blocks cell edits in both Q4 grids.
                frmForm26Q.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                frmForm26Q.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

                ' Errors are ignored only for the two statements that follow.
                On Error Resume Next
                frmForm26Q.sprChallan.ContextMenu = Nothing
                frmForm26Q.sprTDS.ContextMenu = Nothing
            Else
                ' Any other permission string opens Q4 with full controls.
                Dim frmForm26Q As New frmForm26Q()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.MdiParent = Me.MdiParent
                frmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm26Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm26Q.Show()
                frmForm26Q.blnDirectLoad = True
                frmForm26Q.cboQuarter.Text = "Q4"
                frmForm26Q.cboReturnType.Text = "Revised"
                frmForm26Q.blnDirectLoad = False
                frmForm26Q.LoadFormData()
                frmForm26Q.BringToFront()
            End If
        Else
            ' No permission check applies here; the Q4 editor opens with every control enabled.
            Dim frmForm26Q As New frmForm26Q()
            frmForm26Q.blnDirectLoad = True
            frmForm26Q.MdiParent = Me.MdiParent
            frmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
            frmForm26Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
            frmForm26Q.Show()
            frmForm26Q.blnDirectLoad = True
            frmForm26Q.cboQuarter.Text = "Q4"
            frmForm26Q.cboReturnType.Text = "Revised"
            frmForm26Q.blnDirectLoad = False
            frmForm26Q.LoadFormData()
            frmForm26Q.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Copies the deductor's address and contact details into the responsible-person (PR) fields.
    ''' Name, father's name and PAN are copied only when cboStatus reads "Individual". For any other
    ''' status, those three PR fields keep their current contents. Every contact field below is
    ''' always overwritten, even with blank values.
    ''' </summary>
    Private Sub btnCopyFromDeductor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyFromDeductor.Click
        If cboStatus.Text = "Individual" Then
            ' The name comes from the strAssesseeName variable rather than from a text box, so it
            ' holds whatever that variable contains at click time.
            txtPRNAme.Text = strAssesseeName
            txtPRFatherName.Text = txtFatherName.Text
            txtPRPAN.Text = txtPAN.Text
        End If
        ' Only the first mobile number is copied across.
        txtPRMobileNo.Text = txtMobile1.Text
        txtPRFlat.Text = txtFlat.Text
        txtPRPremises.Text = txtPremises.Text
        txtPRRoad.Text = txtRoad.Text
        txtPRArea.Text = txtArea.Text
        txtPRCity.Text = txtCity.Text
        cboPRState.Text = cboState.Text
        ' The PIN comes from the masked text box mskPIN and is copied exactly as its Text property
        ' returns it.
        txtPRPIN.Text = mskPIN.Text
        ' The first STD code and phone go to the PR primary pair; the second STD code and phone go
        ' to the PR alternate pair.
        txtPRStd.Text = txtSTD1.Text
        txtPRPhone.Text = txtPhone1.Text
        txtPRAltStd.Text = txtSTD2.Text
        txtPRAltPhone.Text = txtPhone2.Text
        ' Both e-mail addresses are copied, each to its matching PR field.
        txtPREmail1.Text = txtEmail1.Text
        txtPREmail2.Text = txtEmail2.Text

    End Sub

    ''' <summary>
    ''' Opens Form 27Q on quarter Q1 with return type Original, checked against permission key
    ''' "27Q". Otherwise it uses the same four-way permission flow, call order and read-only
    ''' restrictions as the 26Q handlers.
    ''' </summary>
    Private Sub lbl27Q1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl27Q1.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            ' The "27Q" key is looked up separately, so having 26Q rights does not grant access
            ' here.
            strPermission = GetModulePermission("27Q")
            If strPermission = "Yes" Then
                Dim frmForm27Q As New frmForm27Q()
                frmForm27Q.blnDirectLoad = True
                frmForm27Q.MdiParent = Me.MdiParent
                frmForm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm27Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm27Q.Show()
                frmForm27Q.blnDirectLoad = True
                frmForm27Q.cboQuarter.Text = "Q1"
                ' These 27Q labels preset return type Original, whereas the 26Q labels in this
                ' class preset Revised.
                frmForm27Q.cboReturnType.Text = "Original"
                frmForm27Q.blnDirectLoad = False
                frmForm27Q.LoadFormData()
                frmForm27Q.BringToFront()
            ElseIf strPermission = "No" Or strPermission = "" Then
                ' The denial message names Form 27Q; an empty result is again treated as "No".
                MsgBox("You don't have permission for Form 27Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermission = "Read Only" Then
                ' Read-only 27Q path: the form is built and loaded exactly as with full access,
                ' and restrictions follow.
                Dim frmForm27Q As New frmForm27Q()
                frmForm27Q.blnDirectLoad = True
                frmForm27Q.MdiParent = Me.MdiParent
                frmForm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm27Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm27Q.Show()
                frmForm27Q.blnDirectLoad = True
                frmForm27Q.cboQuarter.Text = "Q1"
                frmForm27Q.cboReturnType.Text = "Original"
                frmForm27Q.blnDirectLoad = False
                frmForm27Q.LoadFormData()
                frmForm27Q.BringToFront()
                ' The 27Q editor exposes the same button names as the 26Q editor, so the disabled
                ' list is identical.
                frmForm27Q.btnCalculateInterest.Enabled = False
                frmForm27Q.btnCalculateInterest2.Enabled = False
                frmForm27Q.btnCopyAddress.Enabled = False
                frmForm27Q.btnDeducteeMaster.Enabled = False
                frmForm27Q.btnDownloadChallan.Enabled = False
                frmForm27Q.btnDownloadChallanIE.Enabled = False
                frmForm27Q.btnDownloadConsolidateFile.Enabled = False
                frmForm27Q.btnDummyEntry.Enabled = False
                frmForm27Q.btnETDS.Enabled = False
                frmForm27Q.btnExportChallanExcel.Enabled = False
                frmForm27Q.btnExportInterest.Enabled = False
                frmForm27Q.btnExportTDSExcel.Enabled = False
                frmForm27Q.btnFillFromChallan.Enabled = False
                frmForm27Q.btnFillFromMaster.Enabled = False
                frmForm27Q.btnForm27A.Enabled = False
                frmForm27Q.btnImportChallanExcel.Enabled = False
                frmForm27Q.btnImportTDSExcel.Enabled = False
                frmForm27Q.btnImportTextFile.Enabled = False
                frmForm27Q.btnOpenError.Enabled = False
                frmForm27Q.btnPreview.Enabled = False
                frmForm27Q.btnPreviewPrintChallan.Enabled = False
                frmForm27Q.btnPreviewPrintInterest.Enabled = False
                frmForm27Q.btnPreviewTDS.Enabled = False
                frmForm27Q.btnPrint.Enabled = False
                frmForm27Q.btnRefreshTotal.Enabled = False
                frmForm27Q.btnSave.Enabled = False
                frmForm27Q.btnTDSRemoveSplChar.Enabled = False
                frmForm27Q.btnValidateData.Enabled = False
                frmForm27Q.btnVerifyChallan.Enabled = False
                frmForm27Q.btnVerifyPAN.Enabled = False

                ' Both 27Q grids are switched to OperationMode.ReadOnly.
                frmForm27Q.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                frmForm27Q.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

                ' Suppresses errors only for the two context-menu assignments that close this
                ' branch.
                On Error Resume Next
                frmForm27Q.sprChallan.ContextMenu = Nothing
                frmForm27Q.sprTDS.ContextMenu = Nothing
            Else
                ' Permission strings not matched above give full access to 27Q as well.
                Dim frmForm27Q As New frmForm27Q()
                frmForm27Q.blnDirectLoad = True
                frmForm27Q.MdiParent = Me.MdiParent
                frmForm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm27Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm27Q.Show()
                frmForm27Q.blnDirectLoad = True
                frmForm27Q.cboQuarter.Text = "Q1"
                frmForm27Q.cboReturnType.Text = "Original"
                frmForm27Q.blnDirectLoad = False
                frmForm27Q.LoadFormData()
                frmForm27Q.BringToFront()
            End If
        Else
            ' Security off or Admin level: Q1 Original opens without a permission lookup.
            Dim frmForm27Q As New frmForm27Q()
            frmForm27Q.blnDirectLoad = True
            frmForm27Q.MdiParent = Me.MdiParent
            frmForm27Q.lblAssesseeNo.Text = lnAssesseeNo
            frmForm27Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
            frmForm27Q.Show()
            frmForm27Q.blnDirectLoad = True
            frmForm27Q.cboQuarter.Text = "Q1"
            frmForm27Q.cboReturnType.Text = "Original"
            frmForm27Q.blnDirectLoad = False
            frmForm27Q.LoadFormData()
            frmForm27Q.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Same as the Q1 handler for Form 27Q, but presets quarter Q2; the return type is still
    ''' Original.
    ''' </summary>
    Private Sub lbl27Q2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl27Q2.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            ' Shares the "27Q" permission with the Q1 label.
            strPermission = GetModulePermission("27Q")
            If strPermission = "Yes" Then
                Dim frmForm27Q As New frmForm27Q()
                frmForm27Q.blnDirectLoad = True
                frmForm27Q.MdiParent = Me.MdiParent
                frmForm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm27Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm27Q.Show()
                frmForm27Q.blnDirectLoad = True
                ' "Q2" is written while blnDirectLoad is True, just before the flag is cleared and
                ' LoadFormData runs.
                frmForm27Q.cboQuarter.Text = "Q2"
                frmForm27Q.cboReturnType.Text = "Original"
                frmForm27Q.blnDirectLoad = False
                frmForm27Q.LoadFormData()
                frmForm27Q.BringToFront()
            ElseIf strPermission = "No" Or strPermission = "" Then
                MsgBox("You don't have permission for Form 27Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermission = "Read Only" Then

                ' Read-only Q2 path for 27Q: load first, then restrict.
                Dim frmForm27Q As New frmForm27Q()
                frmForm27Q.blnDirectLoad = True
                frmForm27Q.MdiParent = Me.MdiParent
                frmForm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm27Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm27Q.Show()
                frmForm27Q.blnDirectLoad = True
                frmForm27Q.cboQuarter.Text = "Q2"
                frmForm27Q.cboReturnType.Text = "Original"
                frmForm27Q.blnDirectLoad = False
                frmForm27Q.LoadFormData()
                frmForm27Q.BringToFront()
                ' Same disabled button set as every other read-only block in this class.
                frmForm27Q.btnCalculateInterest.Enabled = False
                frmForm27Q.btnCalculateInterest2.Enabled = False
                frmForm27Q.btnCopyAddress.Enabled = False
                frmForm27Q.btnDeducteeMaster.Enabled = False
                frmForm27Q.btnDownloadChallan.Enabled = False
                frmForm27Q.btnDownloadChallanIE.Enabled = False
                frmForm27Q.btnDownloadConsolidateFile.Enabled = False
                frmForm27Q.btnDummyEntry.Enabled = False
                frmForm27Q.btnETDS.Enabled = False
                frmForm27Q.btnExportChallanExcel.Enabled = False
                frmForm27Q.btnExportInterest.Enabled = False
                frmForm27Q.btnExportTDSExcel.Enabled = False
                frmForm27Q.btnFillFromChallan.Enabled = False
                frmForm27Q.btnFillFromMaster.Enabled = False
                frmForm27Q.btnForm27A.Enabled = False
                frmForm27Q.btnImportChallanExcel.Enabled = False
                frmForm27Q.btnImportTDSExcel.Enabled = False
                frmForm27Q.btnImportTextFile.Enabled = False
                frmForm27Q.btnOpenError.Enabled = False
                frmForm27Q.btnPreview.Enabled = False
                frmForm27Q.btnPreviewPrintChallan.Enabled = False
                frmForm27Q.btnPreviewPrintInterest.Enabled = False
                frmForm27Q.btnPreviewTDS.Enabled = False
                frmForm27Q.btnPrint.Enabled = False
                frmForm27Q.btnRefreshTotal.Enabled = False
                frmForm27Q.btnSave.Enabled = False
                frmForm27Q.btnTDSRemoveSplChar.Enabled = False
                frmForm27Q.btnValidateData.Enabled = False
                frmForm27Q.btnVerifyChallan.Enabled = False
                frmForm27Q.btnVerifyPAN.Enabled = False

                ' Locks both Q2 grids against cell editing.
                frmForm27Q.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                frmForm27Q.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

                ' Error suppression covers only the context-menu clearing that follows.
                On Error Resume Next
                frmForm27Q.sprChallan.ContextMenu = Nothing
                frmForm27Q.sprTDS.ContextMenu = Nothing
            Else
                ' Any other permission string falls through to full access.
                Dim frmForm27Q As New frmForm27Q()
                frmForm27Q.blnDirectLoad = True
                frmForm27Q.MdiParent = Me.MdiParent
                frmForm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm27Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm27Q.Show()
                frmForm27Q.blnDirectLoad = True
                frmForm27Q.cboQuarter.Text = "Q2"
                frmForm27Q.cboReturnType.Text = "Original"
                frmForm27Q.blnDirectLoad = False
                frmForm27Q.LoadFormData()
                frmForm27Q.BringToFront()
            End If
        Else
            ' Security off or Admin level: Form 27Q Q2 Original opens directly with every control
            ' enabled.
            Dim frmForm27Q As New frmForm27Q()
            frmForm27Q.blnDirectLoad = True
            frmForm27Q.MdiParent = Me.MdiParent
            frmForm27Q.lblAssesseeNo.Text = lnAssesseeNo
            frmForm27Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
            frmForm27Q.Show()
            frmForm27Q.blnDirectLoad = True
            frmForm27Q.cboQuarter.Text = "Q2"
            frmForm27Q.cboReturnType.Text = "Original"
            frmForm27Q.blnDirectLoad = False
            frmForm27Q.LoadFormData()
            frmForm27Q.BringToFront()
        End If
    End Sub

End Class
