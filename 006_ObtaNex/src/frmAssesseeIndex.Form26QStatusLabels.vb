' Opens the Form 26Q window for the current assessee from five status labels on the index form,
' each bound to one quarter and return type. Each label handler first decides access: when
' password security is on and the user is not "Admin", GetModulePermission("26Q") selects full
' access, a refusal message, or a read-only window. Every path that opens a form runs the same
' sequence. It creates a new frmForm26Q, parents it to this form's MDI container and passes the
' assessee numbers through its labels. It then shows it, sets quarter and return type while
' blnDirectLoad is True, clears the flag, and calls LoadFormData. The read-only path then disables
' buttons and locks both grids.
Imports System.Data.Odbc
Imports FarPoint.Win.Spread
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread.Model
Imports CrystalDecisions.Shared
Imports System.Net.Sockets
Imports MySql.Data.MySqlClient
Imports ICSharpCode.SharpZipLib
Imports System.Security.AccessControl

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows VB's default instance of frmPreview rather than creating a new object, so repeated
    ''' calls reuse one window while it stays open.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        frmPreview.Show()
    End Sub

    ''' <summary>
    ''' Opens Form 26Q on quarter Q1 with return type "Original". The five label handlers share this
    ''' exact branch layout and differ only in the quarter and return-type strings.
    ''' </summary>
    Private Sub lbl26Q1_Click(sender As Object, e As EventArgs) Handles lbl26Q1.Click
        ' The permission lookup happens only when security is enabled and the access level is not
        ' exactly "Admin". Otherwise the outer Else opens the form with no restriction. VB's And
        ' evaluates both sides here, which is harmless because both are plain reads.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' The result is matched in order against "Yes", then "No" or "", then "Read Only". Any
            ' other text, such as "Full", falls through to the last Else and gets the same full
            ' access as "Yes".
            strModulePermission = GetModulePermission("26Q")
            If strModulePermission = "Yes" Then
                Dim obj As New frmForm26Q
                ' The flag is raised before MdiParent and the labels are assigned, so it is
                ' already True while these properties change on the new form.
                obj.blnDirectLoad = True
                ' Uses this form's MdiParent so the 26Q window lands in the same MDI container as
                ' the index. If this form has no MdiParent the value is Nothing and the window
                ' opens as a top-level form.
                obj.MdiParent = Me.MdiParent
                ' Both assessee numbers are handed over as label text on the new form, and they
                ' are in place before Show and LoadFormData run.
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                ' Raised again after Show, so the flag is certainly True when the quarter and
                ' return type are set, even if showing the form changed it.
                obj.blnDirectLoad = True
                obj.cboQuarter.Text = "Q1"
                obj.cboReturnType.Text = "Original"
                ' Cleared only once both combo values are in place, so LoadFormData runs with the
                ' flag False and the final quarter and return type already set.
                obj.blnDirectLoad = False
                ' LoadFormData is called explicitly after the combos are filled, so it loads for
                ' Q1 "Original". Moving it above the combo assignments would load with whatever
                ' the combos held at that moment.
                obj.LoadFormData()
                ' Bringing the window to the front after loading puts the new child above any
                ' other open MDI windows.
                obj.BringToFront()
            ElseIf strModulePermission = "No" Or strModulePermission = "" Then
                MsgBox("You don't have permission for Form 26Q. Contact your Admin User of e-TDS Software", vbInformation)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                obj.cboQuarter.Text = "Q1"
                obj.cboReturnType.Text = "Original"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()

                ' Disabling starts only after LoadFormData and BringToFront, so these settings
                ' take the last word over any Enabled state the load left behind. Thirty buttons
                ' are switched off, from btnCalculateInterest down to btnVerifyPAN.
                obj.btnCalculateInterest.Enabled = False
                obj.btnCalculateInterest2.Enabled = False
                obj.btnCopyAddress.Enabled = False
                obj.btnDeducteeMaster.Enabled = False
                obj.btnDownloadChallan.Enabled = False
                obj.btnDownloadChallanIE.Enabled = False
                obj.btnDownloadConsolidateFile.Enabled = False
                obj.btnDummyEntry.Enabled = False
                obj.btnETDS.Enabled = False
                obj.btnExportChallanExcel.Enabled = False
                obj.btnExportInterest.Enabled = False
                obj.btnExportTDSExcel.Enabled = False
                obj.btnFillFromChallan.Enabled = False
                obj.btnFillFromMaster.Enabled = False
                obj.btnForm27A.Enabled = False
                obj.btnImportChallanExcel.Enabled = False
                obj.btnImportTDSExcel.Enabled = False
                obj.btnImportTextFile.Enabled = False
                obj.btnOpenError.Enabled = False
                obj.btnPreview.Enabled = False
                obj.btnPreviewPrintChallan.Enabled = False
                obj.btnPreviewPrintInterest.Enabled = False
                obj.btnPreviewTDS.Enabled = False
                obj.btnPrint.Enabled = False
                obj.btnRefreshTotal.Enabled = False
                obj.btnSave.Enabled = False
                obj.btnTDSRemoveSplChar.Enabled = False
                obj.btnValidateData.Enabled = False
                obj.btnVerifyChallan.Enabled = False
                obj.btnVerifyPAN.Enabled = False
                ' Both FarPoint sheets are switched to OperationMode.ReadOnly so their cells can
                ' be viewed but not edited in place.
                obj.sprChallan_Sheet1.OperationMode = OperationMode.[ReadOnly]
                obj.sprTDS_Sheet1.OperationMode = OperationMode.[ReadOnly]

                ' From here to the end of the procedure any runtime error is skipped, so a failure
                ' on one spread control does not stop the next line or reach the caller.
                On Error Resume Next
                ' Clears the ContextMenu property of each spread control. A ContextMenuStrip, if
                ' one is set on these controls, is not touched here.
                obj.sprChallan.ContextMenu = Nothing
                obj.sprTDS.ContextMenu = Nothing

            Else
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                obj.cboQuarter.Text = "Q1"
                obj.cboReturnType.Text = "Original"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()
            End If
        Else
            Dim obj As New frmForm26Q
            obj.blnDirectLoad = True
            obj.MdiParent = Me.MdiParent
            obj.lblAssesseeNo.Text = lnAssesseeNo
            obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            obj.Show()
            obj.blnDirectLoad = True
            obj.cboQuarter.Text = "Q1"
            obj.cboReturnType.Text = "Original"
            obj.blnDirectLoad = False
            obj.LoadFormData()
            obj.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens Form 26Q on quarter Q2 with return type "Original". Any change to the opening sequence
    ''' or the read-only list has to be repeated in all five handlers to keep them behaving alike.
    ''' </summary>
    Private Sub lbl26Q2_Click(sender As Object, e As EventArgs) Handles lbl26Q2.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' Example: with security on, a non-Admin user whose permission reads "Read Only" skips
            ' the first two tests and reaches the third branch. The form opens on Q2 "Original",
            ' then its thirty buttons are disabled and both grids are locked.
            strModulePermission = GetModulePermission("26Q")
            If strModulePermission = "Yes" Then
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                ' Only the quarter string differs from the Q1 handler. It is set while
                ' blnDirectLoad is True, in the same order as every other path.
                obj.cboQuarter.Text = "Q2"
                obj.cboReturnType.Text = "Original"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()
            ElseIf strModulePermission = "No" Or strModulePermission = "" Then
                ' The refusal text names Form 26Q only, so it reads the same whichever quarter
                ' label was clicked.
                MsgBox("You don't have permission for Form 26Q. Contact your Admin User of e-TDS Software", vbInformation)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                obj.cboQuarter.Text = "Q2"
                obj.cboReturnType.Text = "Original"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()

                ' Same read-only list as the Q1 handler, applied after loading so it overrides the
                ' loaded state.
                obj.btnCalculateInterest.Enabled = False
                obj.btnCalculateInterest2.Enabled = False
                obj.btnCopyAddress.Enabled = False
                obj.btnDeducteeMaster.Enabled = False
                obj.btnDownloadChallan.Enabled = False
                obj.btnDownloadChallanIE.Enabled = False
                obj.btnDownloadConsolidateFile.Enabled = False
                obj.btnDummyEntry.Enabled = False
                obj.btnETDS.Enabled = False
                obj.btnExportChallanExcel.Enabled = False
                obj.btnExportInterest.Enabled = False
                obj.btnExportTDSExcel.Enabled = False
                obj.btnFillFromChallan.Enabled = False
                obj.btnFillFromMaster.Enabled = False
                obj.btnForm27A.Enabled = False
                obj.btnImportChallanExcel.Enabled = False
                obj.btnImportTDSExcel.Enabled = False
                obj.btnImportTextFile.Enabled = False
                obj.btnOpenError.Enabled = False
                obj.btnPreview.Enabled = False
                obj.btnPreviewPrintChallan.Enabled = False
                obj.btnPreviewPrintInterest.Enabled = False
                obj.btnPreviewTDS.Enabled = False
                obj.btnPrint.Enabled = False
                obj.btnRefreshTotal.Enabled = False
                obj.btnSave.Enabled = False
                obj.btnTDSRemoveSplChar.Enabled = False
                obj.btnValidateData.Enabled = False
                obj.btnVerifyChallan.Enabled = False
                obj.btnVerifyPAN.Enabled = False
                obj.sprChallan_Sheet1.OperationMode = OperationMode.[ReadOnly]
                obj.sprTDS_Sheet1.OperationMode = OperationMode.[ReadOnly]

                ' Errors in the remaining lines are ignored, as in the Q1 handler.
                On Error Resume Next
                obj.sprChallan.ContextMenu = Nothing
                obj.sprTDS.ContextMenu = Nothing

            Else
                ' Fallback for unrecognised permission strings: full access, same as "Yes".
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                obj.cboQuarter.Text = "Q2"
                obj.cboReturnType.Text = "Original"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()
            End If
        Else
            ' Security off or Admin user: opens Q2 "Original" without consulting
            ' GetModulePermission.
            Dim obj As New frmForm26Q
            obj.blnDirectLoad = True
            obj.MdiParent = Me.MdiParent
            obj.lblAssesseeNo.Text = lnAssesseeNo
            obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            obj.Show()
            obj.blnDirectLoad = True
            obj.cboQuarter.Text = "Q2"
            obj.cboReturnType.Text = "Original"
            obj.blnDirectLoad = False
            obj.LoadFormData()
            obj.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens Form 26Q on quarter Q3 with return type "Original", using the same permission branches
    ''' as the other labels.
    ''' </summary>
    Private Sub lbl26Q3_Click(sender As Object, e As EventArgs) Handles lbl26Q3.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("26Q")
            ' "Yes" opens the window with every control left as LoadFormData set it.
            If strModulePermission = "Yes" Then
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                obj.cboQuarter.Text = "Q3"
                obj.cboReturnType.Text = "Original"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()
            ElseIf strModulePermission = "No" Or strModulePermission = "" Then
                ' Exit Sub leaves before any form is constructed, so a refused user gets no window
                ' at all.
                MsgBox("You don't have permission for Form 26Q. Contact your Admin User of e-TDS Software", vbInformation)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                obj.cboQuarter.Text = "Q3"
                obj.cboReturnType.Text = "Original"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()

                ' Disabling happens after the window is already visible, so there is a brief
                ' moment where the buttons are enabled before these lines run.
                obj.btnCalculateInterest.Enabled = False
                obj.btnCalculateInterest2.Enabled = False
                obj.btnCopyAddress.Enabled = False
                obj.btnDeducteeMaster.Enabled = False
                obj.btnDownloadChallan.Enabled = False
                obj.btnDownloadChallanIE.Enabled = False
                obj.btnDownloadConsolidateFile.Enabled = False
                obj.btnDummyEntry.Enabled = False
                obj.btnETDS.Enabled = False
                obj.btnExportChallanExcel.Enabled = False
                obj.btnExportInterest.Enabled = False
                obj.btnExportTDSExcel.Enabled = False
                obj.btnFillFromChallan.Enabled = False
                obj.btnFillFromMaster.Enabled = False
                obj.btnForm27A.Enabled = False
                obj.btnImportChallanExcel.Enabled = False
                obj.btnImportTDSExcel.Enabled = False
                obj.btnImportTextFile.Enabled = False
                obj.btnOpenError.Enabled = False
                obj.btnPreview.Enabled = False
                obj.btnPreviewPrintChallan.Enabled = False
                obj.btnPreviewPrintInterest.Enabled = False
                obj.btnPreviewTDS.Enabled = False
                obj.btnPrint.Enabled = False
                obj.btnRefreshTotal.Enabled = False
                obj.btnSave.Enabled = False
                obj.btnTDSRemoveSplChar.Enabled = False
                obj.btnValidateData.Enabled = False
                obj.btnVerifyChallan.Enabled = False
                obj.btnVerifyPAN.Enabled = False
                obj.sprChallan_Sheet1.OperationMode = OperationMode.[ReadOnly]
                obj.sprTDS_Sheet1.OperationMode = OperationMode.[ReadOnly]

                ' Error trapping covers only the two context-menu lines that follow; the earlier
                ' lines in this branch still raise errors normally.
                On Error Resume Next
                obj.sprChallan.ContextMenu = Nothing
                obj.sprTDS.ContextMenu = Nothing

            Else
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                obj.cboQuarter.Text = "Q3"
                obj.cboReturnType.Text = "Original"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()
            End If
        Else
            ' Unrestricted path for security off or an "Admin" access level.
            Dim obj As New frmForm26Q
            obj.blnDirectLoad = True
            obj.MdiParent = Me.MdiParent
            obj.lblAssesseeNo.Text = lnAssesseeNo
            obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            obj.Show()
            obj.blnDirectLoad = True
            obj.cboQuarter.Text = "Q3"
            obj.cboReturnType.Text = "Original"
            obj.blnDirectLoad = False
            obj.LoadFormData()
            obj.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens Form 26Q on quarter Q4 with return type "Original", following the same branch order as
    ''' Q1 through Q3.
    ''' </summary>
    Private Sub lbl26Q4_Click(sender As Object, e As EventArgs) Handles lbl26Q4.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("26Q")
            If strModulePermission = "Yes" Then
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                ' "Q4" is written while the flag is True, after Show, and before LoadFormData.
                obj.cboQuarter.Text = "Q4"
                obj.cboReturnType.Text = "Original"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()
            ElseIf strModulePermission = "No" Or strModulePermission = "" Then
                ' Same refusal as the other quarters for "No" or an empty permission.
                MsgBox("You don't have permission for Form 26Q. Contact your Admin User of e-TDS Software", vbInformation)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                obj.cboQuarter.Text = "Q4"
                obj.cboReturnType.Text = "Original"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()

                ' The thirty-button list is identical across all quarters, so read-only access is
                ' enforced the same way on every quarter.
                obj.btnCalculateInterest.Enabled = False
                obj.btnCalculateInterest2.Enabled = False
                obj.btnCopyAddress.Enabled = False
                obj.btnDeducteeMaster.Enabled = False
                obj.btnDownloadChallan.Enabled = False
                obj.btnDownloadChallanIE.Enabled = False
                obj.btnDownloadConsolidateFile.Enabled = False
                obj.btnDummyEntry.Enabled = False
                obj.btnETDS.Enabled = False
                obj.btnExportChallanExcel.Enabled = False
                obj.btnExportInterest.Enabled = False
                obj.btnExportTDSExcel.Enabled = False
                obj.btnFillFromChallan.Enabled = False
                obj.btnFillFromMaster.Enabled = False
                obj.btnForm27A.Enabled = False
                obj.btnImportChallanExcel.Enabled = False
                obj.btnImportTDSExcel.Enabled = False
                obj.btnImportTextFile.Enabled = False
                obj.btnOpenError.Enabled = False
                obj.btnPreview.Enabled = False
                obj.btnPreviewPrintChallan.Enabled = False
                obj.btnPreviewPrintInterest.Enabled = False
                obj.btnPreviewTDS.Enabled = False
                obj.btnPrint.Enabled = False
                obj.btnRefreshTotal.Enabled = False
                obj.btnSave.Enabled = False
                obj.btnTDSRemoveSplChar.Enabled = False
                obj.btnValidateData.Enabled = False
                obj.btnVerifyChallan.Enabled = False
                obj.btnVerifyPAN.Enabled = False
                obj.sprChallan_Sheet1.OperationMode = OperationMode.[ReadOnly]
                obj.sprTDS_Sheet1.OperationMode = OperationMode.[ReadOnly]

                ' Any error while removing either grid's context menu is ignored, and the handler
                ' then ends normally.
                On Error Resume Next
                obj.sprChallan.ContextMenu = Nothing
                obj.sprTDS.ContextMenu = Nothing

            Else
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                obj.cboQuarter.Text = "Q4"
                obj.cboReturnType.Text = "Original"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()
            End If
        Else
            ' Security off or "Admin": opens Q4 "Original" with nothing disabled.
            Dim obj As New frmForm26Q
            obj.blnDirectLoad = True
            obj.MdiParent = Me.MdiParent
            obj.lblAssesseeNo.Text = lnAssesseeNo
            obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            obj.Show()
            obj.blnDirectLoad = True
            obj.cboQuarter.Text = "Q4"
            obj.cboReturnType.Text = "Original"
            obj.blnDirectLoad = False
            obj.LoadFormData()
            obj.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens Form 26Q on quarter Q1 with return type "Revised". It is the only handler here that
    ''' passes "Revised"; the other four pass "Original".
    ''' </summary>
    Private Sub lbl26Q1R_Click(sender As Object, e As EventArgs) Handles lbl26Q1R.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("26Q")
            If strModulePermission = "Yes" Then
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                obj.cboQuarter.Text = "Q1"
                ' "Revised" is set before blnDirectLoad is cleared, just as "Original" is
                ' elsewhere, so LoadFormData sees Q1 "Revised".
                obj.cboReturnType.Text = "Revised"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()
            ElseIf strModulePermission = "No" Or strModulePermission = "" Then
                ' Denial does not depend on return type; a user refused for Original is refused
                ' for Revised too.
                MsgBox("You don't have permission for Form 26Q. Contact your Admin User of e-TDS Software", vbInformation)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                obj.cboQuarter.Text = "Q1"
                obj.cboReturnType.Text = "Revised"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()

                ' Read-only restrictions for the revised return match those of the original
                ' returns button for button.
                obj.btnCalculateInterest.Enabled = False
                obj.btnCalculateInterest2.Enabled = False
                obj.btnCopyAddress.Enabled = False
                obj.btnDeducteeMaster.Enabled = False
                obj.btnDownloadChallan.Enabled = False
                obj.btnDownloadChallanIE.Enabled = False
                obj.btnDownloadConsolidateFile.Enabled = False
                obj.btnDummyEntry.Enabled = False
                obj.btnETDS.Enabled = False
                obj.btnExportChallanExcel.Enabled = False
                obj.btnExportInterest.Enabled = False
                obj.btnExportTDSExcel.Enabled = False
                obj.btnFillFromChallan.Enabled = False
                obj.btnFillFromMaster.Enabled = False
                obj.btnForm27A.Enabled = False
                obj.btnImportChallanExcel.Enabled = False
                obj.btnImportTDSExcel.Enabled = False
                obj.btnImportTextFile.Enabled = False
                obj.btnOpenError.Enabled = False
                obj.btnPreview.Enabled = False
                obj.btnPreviewPrintChallan.Enabled = False
                obj.btnPreviewPrintInterest.Enabled = False
                obj.btnPreviewTDS.Enabled = False
                obj.btnPrint.Enabled = False
                obj.btnRefreshTotal.Enabled = False
                obj.btnSave.Enabled = False
                obj.btnTDSRemoveSplChar.Enabled = False
                obj.btnValidateData.Enabled = False
                obj.btnVerifyChallan.Enabled = False
                obj.btnVerifyPAN.Enabled = False
                obj.sprChallan_Sheet1.OperationMode = OperationMode.[ReadOnly]
                obj.sprTDS_Sheet1.OperationMode = OperationMode.[ReadOnly]

                ' Error trapping is switched on only in this branch and lasts to the end of the
                ' procedure.
                On Error Resume Next
                obj.sprChallan.ContextMenu = Nothing
                obj.sprTDS.ContextMenu = Nothing

            Else
                ' Any other permission text gives full access to the revised Q1 return.
                Dim obj As New frmForm26Q
                obj.blnDirectLoad = True
                obj.MdiParent = Me.MdiParent
                obj.lblAssesseeNo.Text = lnAssesseeNo
                obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                obj.Show()
                obj.blnDirectLoad = True
                obj.cboQuarter.Text = "Q1"
                obj.cboReturnType.Text = "Revised"
                obj.blnDirectLoad = False
                obj.LoadFormData()
                obj.BringToFront()
            End If
        Else
            ' Security off or Admin user: opens Q1 "Revised" with full access.
            Dim obj As New frmForm26Q
            obj.blnDirectLoad = True
            obj.MdiParent = Me.MdiParent
            obj.lblAssesseeNo.Text = lnAssesseeNo
            obj.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            obj.Show()
            obj.blnDirectLoad = True
            obj.cboQuarter.Text = "Q1"
            obj.cboReturnType.Text = "Revised"
            obj.blnDirectLoad = False
            obj.LoadFormData()
            obj.BringToFront()
        End If
    End Sub

End Class
