' Opens the Form 24Q return screen for the third quarter when the Q3 status label is clicked. It
' opens one of three forms, chosen by the selected financial year and by the
' blnForm24QSalAddColumnNotApplicable flag. When password security is on and the user is not
' "Admin", the result of GetModulePermission("24Q") decides the outcome: the screen opens fully,
' opens with its editing controls disabled, or is refused with a message. Each branch hands state
' to the chosen form in a fixed order: MDI parent, assessee number labels, Show, then quarter,
' return type and first PAN entry while blnDirectLoad is True, then an explicit LoadFormData call
' after the flag is cleared.
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is returned. All effects land on the default instance of the chosen form, which is
    ''' reached through its class name, or on a message box. Repeated clicks therefore reuse the
    ''' same form instance while it stays open.
    ''' </summary>
    Private Sub lbl24Q3_Click(sender As Object, e As EventArgs) Handles lbl24Q3.Click
        ' The permission lookup runs only when security is enabled and the access level is
        ' anything other than the exact string "Admin". An Admin user, or a session without
        ' password security, falls to the final Else branch and gets the full, editable screen.
        ' And does not short-circuit, so both operands are evaluated each time.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim mStrPermission As String = ""
            mStrPermission = GetModulePermission("24Q")
            ' The permission string is matched against the exact values "Yes", "No", "" and "Read
            ' Only". Every other value goes to Case Else.
            Select Case mStrPermission
                ' "Yes" grants full access. The form opens editable, and nothing on it is changed
                ' after loading.
                Case "Yes"
                    ' The year test compares strings, not numbers. "2019-2020" >= "2018-2019"
                    ' holds because the fourth character '9' is above '8'. "2017-2018" fails at
                    ' that same position and falls through to the older forms. The test depends on
                    ' cboFY.Text keeping the "YYYY-YYYY" shape.
                    If cboFY.Text >= "2018-2019" Then
                        ' Setting blnDirectLoad before MdiParent and Show means the flag is
                        ' already True while the form is attached and first displayed.
                        frmForm24QFY201819New.blnDirectLoad = True
                        ' Making the form a child of this form's MDI parent keeps the return
                        ' screen inside the same main window as the assessee index.
                        frmForm24QFY201819New.MdiParent = Me.MdiParent
                        ' The current and old assessee numbers are copied into labels on the
                        ' target form before Show. They are therefore in place when the form's
                        ' Load event runs on its first display.
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        ' Show comes before the combo assignments. On a first open, the form's
                        ' Load event has already run by the time the quarter and return type are
                        ' written.
                        frmForm24QFY201819New.Show()
                        ' The flag is set True a second time after Show, so it is True again
                        ' whatever happened to it during Show.
                        frmForm24QFY201819New.blnDirectLoad = True
                        ' Quarter and return type are fixed to "Q3" and "Original" for this label,
                        ' overriding whatever the target form had selected before.
                        frmForm24QFY201819New.cboQuarter.Text = "Q3"
                        frmForm24QFY201819New.cboReturnType.Text = "Original"
                        ' Index 0 picks the first PAN entry, so the list must hold at least one
                        ' item by this point.
                        frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                        ' Clearing the flag before LoadFormData means the one explicit load sees
                        ' blnDirectLoad as False. All three selections are already set by then.
                        frmForm24QFY201819New.blnDirectLoad = False
                        ' LoadFormData is called only after the quarter, return type and PAN
                        ' selections are written, so it runs with Q3, Original and the first PAN
                        ' in place.
                        frmForm24QFY201819New.LoadFormData()
                        ' BringToFront raises the form above the other MDI children. This matters
                        ' when its default instance was already open behind them.
                        frmForm24QFY201819New.BringToFront()
                    Else
                        ' For years before "2018-2019", this flag chooses between two older forms:
                        ' True gives frmForm24QNew, False gives frmForm24Q. The steps that follow
                        ' match the newer form's sequence exactly; only the target differs.
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.MdiParent = Me.MdiParent
                            frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QNew.Show()
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.cboQuarter.Text = "Q3"
                            frmForm24QNew.cboReturnType.Text = "Original"
                            frmForm24QNew.cboPANList.SelectedIndex = 0
                            frmForm24QNew.blnDirectLoad = False
                            frmForm24QNew.LoadFormData()
                            frmForm24QNew.BringToFront()
                        Else
                            ' The oldest form receives the same sequence. A change to the opening
                            ' steps must be repeated in every copy of this block across the four
                            ' access paths.
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.MdiParent = Me.MdiParent
                            frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24Q.Show()
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.cboQuarter.Text = "Q3"
                            frmForm24Q.cboReturnType.Text = "Original"
                            frmForm24Q.cboPANList.SelectedIndex = 0
                            frmForm24Q.blnDirectLoad = False
                            frmForm24Q.LoadFormData()
                            frmForm24Q.BringToFront()
                        End If
                    End If
                ' An empty permission string is treated the same as an explicit "No". A user with
                ' no stored permission is therefore refused rather than given access.
                Case "No", ""
                    ' The message is the only effect here; no form is opened or touched.
                    MsgBox("You don't have permission for Form 24Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                ' "Read Only" opens the same form as "Yes", by the same year test and flag, and
                ' then locks it down.
                Case "Read Only"
                    If cboFY.Text >= "2018-2019" Then
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.MdiParent = Me.MdiParent
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        frmForm24QFY201819New.Show()
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.cboQuarter.Text = "Q3"
                        frmForm24QFY201819New.cboReturnType.Text = "Original"
                        frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                        frmForm24QFY201819New.blnDirectLoad = False
                        frmForm24QFY201819New.LoadFormData()
                        frmForm24QFY201819New.BringToFront()
                        ' The buttons are disabled only after LoadFormData and BringToFront. Any
                        ' enabled state left on them by the load is overwritten here.
                        frmForm24QFY201819New.btnAutoCalculateTax.Enabled = False
                        frmForm24QFY201819New.btnCalculateInterest.Enabled = False
                        frmForm24QFY201819New.btnCalculateInterest2.Enabled = False
                        frmForm24QFY201819New.btnCopyAddress.Enabled = False
                        frmForm24QFY201819New.btnDeducteeMaster.Enabled = False
                        frmForm24QFY201819New.btnDownloadChallan.Enabled = False
                        frmForm24QFY201819New.btnDownloadChallanIE.Enabled = False
                        frmForm24QFY201819New.btnDownloadConsolidateFile.Enabled = False
                        frmForm24QFY201819New.btnDummyEntry.Enabled = False
                        frmForm24QFY201819New.btnETDS.Enabled = False
                        frmForm24QFY201819New.btnExportChallanExcel.Enabled = False
                        frmForm24QFY201819New.btnExportInterest.Enabled = False
                        frmForm24QFY201819New.btnExportSal.Enabled = False
                        frmForm24QFY201819New.btnExportTDSExcel.Enabled = False
                        frmForm24QFY201819New.btnFillFromChallan.Enabled = False
                        frmForm24QFY201819New.btnFillFromMaster.Enabled = False
                        frmForm24QFY201819New.btnForm27A.Enabled = False
                        frmForm24QFY201819New.btnImportChallanExcel.Enabled = False
                        frmForm24QFY201819New.btnImportSal.Enabled = False
                        frmForm24QFY201819New.btnImportTDSExcel.Enabled = False
                        frmForm24QFY201819New.btnImportTextFile.Enabled = False
                        frmForm24QFY201819New.btnPreview.Enabled = False
                        frmForm24QFY201819New.btnPreviewPrintChallan.Enabled = False
                        frmForm24QFY201819New.btnPreviewPrintInterest.Enabled = False
                        frmForm24QFY201819New.btnPreviewSalary.Enabled = False
                        frmForm24QFY201819New.btnPreviewTDS.Enabled = False
                        frmForm24QFY201819New.btnPrint.Enabled = False
                        frmForm24QFY201819New.btnRemoveSalSplChar.Enabled = False
                        frmForm24QFY201819New.btnTDSRemoveSplChar.Enabled = False
                        frmForm24QFY201819New.btnValidateData.Enabled = False
                        frmForm24QFY201819New.btnVerifyChallan.Enabled = False
                        frmForm24QFY201819New.btnVerifyPAN.Enabled = False
                        ' OperationMode.ReadOnly on each FarPoint sheet stops cell editing on the
                        ' challan, TDS and salary grids while their contents stay visible.
                        frmForm24QFY201819New.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        frmForm24QFY201819New.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        frmForm24QFY201819New.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        ' Setting ContextMenu to Nothing removes the right-click menu from each
                        ' grid, so none of its commands are reachable that way either.
                        frmForm24QFY201819New.sprChallan.ContextMenu = Nothing
                        frmForm24QFY201819New.sprTDS.ContextMenu = Nothing
                        frmForm24QFY201819New.sprSalary.ContextMenu = Nothing
                    Else
                        ' This is the older-year side of the read-only path. The same flag picks
                        ' frmForm24QNew or frmForm24Q, and each gets an identical list of disabled
                        ' buttons, read-only sheets and removed menus.
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.MdiParent = Me.MdiParent
                            frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QNew.Show()
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.cboQuarter.Text = "Q3"
                            frmForm24QNew.cboReturnType.Text = "Original"
                            frmForm24QNew.cboPANList.SelectedIndex = 0
                            frmForm24QNew.blnDirectLoad = False
                            frmForm24QNew.LoadFormData()
                            frmForm24QNew.BringToFront()
                            ' This list matches the one for frmForm24QFY201819New. A button must
                            ' appear in all three lists to be locked on every form in read-only
                            ' mode.
                            frmForm24QNew.btnAutoCalculateTax.Enabled = False
                            frmForm24QNew.btnCalculateInterest.Enabled = False
                            frmForm24QNew.btnCalculateInterest2.Enabled = False
                            frmForm24QNew.btnCopyAddress.Enabled = False
                            frmForm24QNew.btnDeducteeMaster.Enabled = False
                            frmForm24QNew.btnDownloadChallan.Enabled = False
                            frmForm24QNew.btnDownloadChallanIE.Enabled = False
                            frmForm24QNew.btnDownloadConsolidateFile.Enabled = False
                            frmForm24QNew.btnDummyEntry.Enabled = False
                            frmForm24QNew.btnETDS.Enabled = False
                            frmForm24QNew.btnExportChallanExcel.Enabled = False
                            frmForm24QNew.btnExportInterest.Enabled = False
                            frmForm24QNew.btnExportSal.Enabled = False
                            frmForm24QNew.btnExportTDSExcel.Enabled = False
                            frmForm24QNew.btnFillFromChallan.Enabled = False
                            frmForm24QNew.btnFillFromMaster.Enabled = False
                            frmForm24QNew.btnForm27A.Enabled = False
                            frmForm24QNew.btnImportChallanExcel.Enabled = False
                            frmForm24QNew.btnImportSal.Enabled = False
                            frmForm24QNew.btnImportTDSExcel.Enabled = False
                            frmForm24QNew.btnImportTextFile.Enabled = False
                            frmForm24QNew.btnPreview.Enabled = False
                            frmForm24QNew.btnPreviewPrintChallan.Enabled = False
                            frmForm24QNew.btnPreviewPrintInterest.Enabled = False
                            frmForm24QNew.btnPreviewSalary.Enabled = False
                            frmForm24QNew.btnPreviewTDS.Enabled = False
                            frmForm24QNew.btnPrint.Enabled = False
                            frmForm24QNew.btnRemoveSalSplChar.Enabled = False
                            frmForm24QNew.btnTDSRemoveSplChar.Enabled = False
                            frmForm24QNew.btnValidateData.Enabled = False
                            frmForm24QNew.btnVerifyChallan.Enabled = False
                            frmForm24QNew.btnVerifyPAN.Enabled = False
                            ' The salary sheet is locked here as well, although this form is the
                            ' one chosen when blnForm24QSalAddColumnNotApplicable is True.
                            frmForm24QNew.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24QNew.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24QNew.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24QNew.sprChallan.ContextMenu = Nothing
                            frmForm24QNew.sprTDS.ContextMenu = Nothing
                            frmForm24QNew.sprSalary.ContextMenu = Nothing
                        Else
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.MdiParent = Me.MdiParent
                            frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24Q.Show()
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.cboQuarter.Text = "Q3"
                            frmForm24Q.cboReturnType.Text = "Original"
                            frmForm24Q.cboPANList.SelectedIndex = 0
                            frmForm24Q.blnDirectLoad = False
                            frmForm24Q.LoadFormData()
                            frmForm24Q.BringToFront()
                            ' This is the third copy of the lock-down list, applied to frmForm24Q
                            ' after its data is loaded and it is brought to the front.
                            frmForm24Q.btnAutoCalculateTax.Enabled = False
                            frmForm24Q.btnCalculateInterest.Enabled = False
                            frmForm24Q.btnCalculateInterest2.Enabled = False
                            frmForm24Q.btnCopyAddress.Enabled = False
                            frmForm24Q.btnDeducteeMaster.Enabled = False
                            frmForm24Q.btnDownloadChallan.Enabled = False
                            frmForm24Q.btnDownloadChallanIE.Enabled = False
                            frmForm24Q.btnDownloadConsolidateFile.Enabled = False
                            frmForm24Q.btnDummyEntry.Enabled = False
                            frmForm24Q.btnETDS.Enabled = False
                            frmForm24Q.btnExportChallanExcel.Enabled = False
                            frmForm24Q.btnExportInterest.Enabled = False
                            frmForm24Q.btnExportSal.Enabled = False
                            frmForm24Q.btnExportTDSExcel.Enabled = False
                            frmForm24Q.btnFillFromChallan.Enabled = False
                            frmForm24Q.btnFillFromMaster.Enabled = False
                            frmForm24Q.btnForm27A.Enabled = False
                            frmForm24Q.btnImportChallanExcel.Enabled = False
                            frmForm24Q.btnImportSal.Enabled = False
                            frmForm24Q.btnImportTDSExcel.Enabled = False
                            frmForm24Q.btnImportTextFile.Enabled = False
                            frmForm24Q.btnPreview.Enabled = False
                            frmForm24Q.btnPreviewPrintChallan.Enabled = False
                            frmForm24Q.btnPreviewPrintInterest.Enabled = False
                            frmForm24Q.btnPreviewSalary.Enabled = False
                            frmForm24Q.btnPreviewTDS.Enabled = False
                            frmForm24Q.btnPrint.Enabled = False
                            frmForm24Q.btnRemoveSalSplChar.Enabled = False
                            frmForm24Q.btnTDSRemoveSplChar.Enabled = False
                            frmForm24Q.btnValidateData.Enabled = False
                            frmForm24Q.btnVerifyChallan.Enabled = False
                            frmForm24Q.btnVerifyPAN.Enabled = False
                            frmForm24Q.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24Q.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24Q.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24Q.sprChallan.ContextMenu = Nothing
                            frmForm24Q.sprTDS.ContextMenu = Nothing
                            frmForm24Q.sprSalary.ContextMenu = Nothing
                        End If
                    End If
                ' Any other permission string, such as an unexpected value from
                ' GetModulePermission, opens the screen with full access, just like "Yes".
                Case Else
                    ' This path matches the "Yes" branch line for line, so both routes leave the
                    ' form fully editable with no buttons or grids changed.
                    If cboFY.Text >= "2018-2019" Then
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.MdiParent = Me.MdiParent
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        frmForm24QFY201819New.Show()
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.cboQuarter.Text = "Q3"
                        frmForm24QFY201819New.cboReturnType.Text = "Original"
                        frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                        frmForm24QFY201819New.blnDirectLoad = False
                        frmForm24QFY201819New.LoadFormData()
                        frmForm24QFY201819New.BringToFront()
                    Else
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.MdiParent = Me.MdiParent
                            frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QNew.Show()
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.cboQuarter.Text = "Q3"
                            frmForm24QNew.cboReturnType.Text = "Original"
                            frmForm24QNew.cboPANList.SelectedIndex = 0
                            frmForm24QNew.blnDirectLoad = False
                            frmForm24QNew.LoadFormData()
                            frmForm24QNew.BringToFront()
                        Else
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.MdiParent = Me.MdiParent
                            frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24Q.Show()
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.cboQuarter.Text = "Q3"
                            frmForm24Q.cboReturnType.Text = "Original"
                            frmForm24Q.cboPANList.SelectedIndex = 0
                            frmForm24Q.blnDirectLoad = False
                            frmForm24Q.LoadFormData()
                            frmForm24Q.BringToFront()
                        End If
                    End If
            End Select
        Else
            ' Reached when security is off or the user is "Admin". No permission lookup is made,
            ' and the form opens editable, chosen by the same year and flag tests.
            If cboFY.Text >= "2018-2019" Then
                frmForm24QFY201819New.blnDirectLoad = True
                frmForm24QFY201819New.MdiParent = Me.MdiParent
                frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frmForm24QFY201819New.Show()
                frmForm24QFY201819New.blnDirectLoad = True
                frmForm24QFY201819New.cboQuarter.Text = "Q3"
                frmForm24QFY201819New.cboReturnType.Text = "Original"
                frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                frmForm24QFY201819New.blnDirectLoad = False
                frmForm24QFY201819New.LoadFormData()
                frmForm24QFY201819New.BringToFront()
            Else
                If blnForm24QSalAddColumnNotApplicable = True Then
                    frmForm24QNew.blnDirectLoad = True
                    frmForm24QNew.MdiParent = Me.MdiParent
                    frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmForm24QNew.Show()
                    frmForm24QNew.blnDirectLoad = True
                    frmForm24QNew.cboQuarter.Text = "Q3"
                    frmForm24QNew.cboReturnType.Text = "Original"
                    frmForm24QNew.cboPANList.SelectedIndex = 0
                    frmForm24QNew.blnDirectLoad = False
                    frmForm24QNew.LoadFormData()
                    frmForm24QNew.BringToFront()
                Else
                    ' This is the last copy of the opening sequence, for the oldest form. It keeps
                    ' the same order of flag, labels, Show, selections, flag cleared, load and
                    ' bring to front.
                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.MdiParent = Me.MdiParent
                    frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmForm24Q.Show()
                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.cboQuarter.Text = "Q3"
                    frmForm24Q.cboReturnType.Text = "Original"
                    frmForm24Q.cboPANList.SelectedIndex = 0
                    frmForm24Q.blnDirectLoad = False
                    frmForm24Q.LoadFormData()
                    frmForm24Q.BringToFront()
                End If
            End If
        End If
    End Sub

End Class
