' Opens the fourth-quarter Form 24Q editor when the Q4 status label on the assessee index is
' clicked. The handler first decides whether a permission check applies. It then picks one of
' three form variants from the selected financial year and a salary-column flag. It hands that
' form the assessee numbers, shows it in the same MDI parent, preselects quarter Q4, the first PAN
' and an Original return, and calls LoadFormData. A Read Only permission also disables the form's
' action buttons and locks its three spreadsheets after loading. The FarPoint.Win.Spread import
' supplies the OperationMode enum used for that lock.
Imports FarPoint.Win.Spread
Partial Public Class frmAssesseeIndex

    ''' <summary>
    ''' Every path that opens a form runs the same setup sequence on the chosen form. The permission
    ''' branch decides only whether that sequence runs at all and whether the read-only lock follows
    ''' it.
    ''' </summary>
    Private Sub lbl24Q4_Click(sender As Object, e As EventArgs) Handles lbl24Q4.Click
        ' A permission lookup happens only when password security is on and the access level is
        ' anything but "Admin". With security off, or for an Admin, control goes to the final Else
        ' and the form opens with full access.
        If GalreRen_TDS.blnEnablePasswordSecurity = True And GalreRen_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""

            ' The text returned for module "24Q" drives the Select Case below. "Yes" and any
            ' unlisted value give full access, "No" or an empty string refuse, and "Read Only"
            ' opens the form locked.
            strPermission = GetModulePermission("24Q")

            ' Every Case ends in Exit Do or Exit Sub, so the loop body runs exactly once and the
            ' loop serves only as a block to leave.
            Do While True
                Select Case strPermission
                    Case "Yes"
                        ' The financial year is compared as text, which orders correctly while
                        ' years keep the fixed YYYY-YYYY shape. For example, "2017-2018" sorts
                        ' below "2018-2019" because '7' < '8' at the fourth character, and
                        ' "2020-2021" sorts above it at the third, so 2018-2019 and later years
                        ' use the newest form.
                        If cboFY.Text >= "2018-2019" Then
                            ' blnDirectLoad is raised before the form is attached and shown, and
                            ' stays raised through the preselections. It is lowered only just
                            ' before the explicit LoadFormData call.
                            frmForm24QFY201819New.blnDirectLoad = True
                            ' Taking this form's MdiParent makes the opened form a sibling child
                            ' in the same MDI container.
                            frmForm24QFY201819New.MdiParent = Me.MdiParent
                            ' The current and old assessee numbers are handed over through labels
                            ' on the target form before it is shown.
                            frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QFY201819New.Show()
                            ' Raised again after Show so the flag is True during the combo-box
                            ' assignments, whatever showing the form did to it.
                            frmForm24QFY201819New.blnDirectLoad = True
                            frmForm24QFY201819New.cboQuarter.Text = "Q4"
                            ' Selecting index 0 needs the PAN list to hold at least one item by
                            ' now; on an empty ComboBox this assignment throws
                            ' ArgumentOutOfRangeException. In this branch the PAN is chosen before
                            ' the return type, while the other branches set the return type first.
                            frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                            frmForm24QFY201819New.cboReturnType.Text = "Original"
                            frmForm24QFY201819New.blnDirectLoad = False
                            ' Loading runs only after the quarter, PAN and return type are all
                            ' set, so it works on Q4, Original and the first PAN. Calling it
                            ' earlier would use whatever those controls held beforehand.
                            frmForm24QFY201819New.LoadFormData()
                            frmForm24QFY201819New.BringToFront()
                        Else
                            ' For years before 2018-2019, the salary-column flag chooses the
                            ' variant: frmForm24QNew when True, frmForm24Q otherwise. Both get the
                            ' same setup sequence.
                            If blnForm24QSalAddColumnNotApplicable = True Then
                                frmForm24QNew.blnDirectLoad = True
                                frmForm24QNew.MdiParent = Me.MdiParent
                                frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                                frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                                frmForm24QNew.Show()
                                frmForm24QNew.blnDirectLoad = True
                                frmForm24QNew.cboQuarter.Text = "Q4"
                                frmForm24QNew.cboPANList.SelectedIndex = 0
                                frmForm24QNew.cboReturnType.Text = "Original"
                                frmForm24QNew.blnDirectLoad = False
                                frmForm24QNew.LoadFormData()
                                frmForm24QNew.BringToFront()
                            Else
                                ' The frmForm24Q variant, reached when the year is before
                                ' 2018-2019 and the flag is False.
                                frmForm24Q.blnDirectLoad = True
                                frmForm24Q.MdiParent = Me.MdiParent
                                frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                                frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                                frmForm24Q.Show()
                                frmForm24Q.blnDirectLoad = True
                                frmForm24Q.cboQuarter.Text = "Q4"
                                frmForm24Q.cboPANList.SelectedIndex = 0
                                frmForm24Q.cboReturnType.Text = "Original"
                                frmForm24Q.blnDirectLoad = False
                                frmForm24Q.LoadFormData()
                                frmForm24Q.BringToFront()
                            End If
                        End If
                        ' Leaves the loop once the form is open; without it the While True loop
                        ' would open and reload the form again and again, since strPermission
                        ' never changes.
                        Exit Do
                    ' An empty result is refused just like "No", instead of falling into Case Else
                    ' with full access.
                    Case "No", ""
                        MsgBox("You don't have permission for Form 24Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)
                        ' Exit Sub leaves the handler after the message, so no form is opened.
                        Exit Sub
                    ' Read Only opens the same variant that "Yes" would, using the same year and
                    ' flag tests, and then applies the lock below.
                    Case "Read Only"
                        If cboFY.Text >= "2018-2019" Then
                            frmForm24QFY201819New.blnDirectLoad = True
                            frmForm24QFY201819New.MdiParent = Me.MdiParent
                            frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QFY201819New.Show()
                            frmForm24QFY201819New.blnDirectLoad = True
                            frmForm24QFY201819New.cboQuarter.Text = "Q4"
                            frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                            frmForm24QFY201819New.cboReturnType.Text = "Original"
                            frmForm24QFY201819New.blnDirectLoad = False
                            frmForm24QFY201819New.LoadFormData()
                            frmForm24QFY201819New.BringToFront()

                            ' All 32 action buttons are disabled after LoadFormData and
                            ' BringToFront, so this overrides whatever enabled state loading
                            ' leaves them in. A new button that changes, imports or exports data
                            ' has to be added here and to the two matching lists below for Read
                            ' Only to cover it.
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

                            ' Read-only operation mode on the challan, TDS and salary sheets stops
                            ' users editing cells in these grids.
                            frmForm24QFY201819New.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                            frmForm24QFY201819New.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                            frmForm24QFY201819New.sprSalary_Sheet1.OperationMode = OperationMode.ReadOnly

                            ' Setting ContextMenu to Nothing on each spreadsheet control means no
                            ' right-click menu appears on these grids.
                            frmForm24QFY201819New.sprChallan.ContextMenu = Nothing
                            frmForm24QFY201819New.sprTDS.ContextMenu = Nothing
                            frmForm24QFY201819New.sprSalary.ContextMenu = Nothing
                        Else
                            ' Pre-2018-2019 years under Read Only make the same salary-column flag
                            ' choice and apply the same lock after loading.
                            If blnForm24QSalAddColumnNotApplicable = True Then
                                frmForm24QNew.blnDirectLoad = True
                                frmForm24QNew.MdiParent = Me.MdiParent
                                frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                                frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                                frmForm24QNew.Show()
                                frmForm24QNew.blnDirectLoad = True
                                frmForm24QNew.cboQuarter.Text = "Q4"
                                frmForm24QNew.cboReturnType.Text = "Original"
                                frmForm24QNew.cboPANList.SelectedIndex = 0
                                frmForm24QNew.blnDirectLoad = False
                                frmForm24QNew.LoadFormData()
                                frmForm24QNew.BringToFront()

                                ' The same 32 buttons as in the newest form's list are disabled,
                                ' in the same order, so this variant must expose every one of
                                ' them.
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

                                ' The three sheet names match the other variants, so each form
                                ' variant carries the same challan, TDS and salary grids.
                                frmForm24QNew.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                                frmForm24QNew.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                                frmForm24QNew.sprSalary_Sheet1.OperationMode = OperationMode.ReadOnly

                                frmForm24QNew.sprChallan.ContextMenu = Nothing
                                frmForm24QNew.sprTDS.ContextMenu = Nothing
                                frmForm24QNew.sprSalary.ContextMenu = Nothing
                            Else
                                ' The frmForm24Q variant opened read-only; its setup is identical
                                ' to the full-access path before the lock.
                                frmForm24Q.blnDirectLoad = True
                                frmForm24Q.MdiParent = Me.MdiParent
                                frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                                frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                                frmForm24Q.Show()
                                frmForm24Q.blnDirectLoad = True
                                frmForm24Q.cboQuarter.Text = "Q4"
                                frmForm24Q.cboReturnType.Text = "Original"
                                frmForm24Q.cboPANList.SelectedIndex = 0
                                frmForm24Q.blnDirectLoad = False
                                frmForm24Q.LoadFormData()
                                frmForm24Q.BringToFront()

                                ' Same lock list again; keeping the three lists in step keeps Read
                                ' Only consistent across all form variants.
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

                                ' As in the other branches, the grids are locked only after
                                ' LoadFormData has filled them.
                                frmForm24Q.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                                frmForm24Q.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                                frmForm24Q.sprSalary_Sheet1.OperationMode = OperationMode.ReadOnly

                                frmForm24Q.sprChallan.ContextMenu = Nothing
                                frmForm24Q.sprTDS.ContextMenu = Nothing
                                frmForm24Q.sprSalary.ContextMenu = Nothing
                            End If
                        End If
                        Exit Do
                    ' Any permission text other than "Yes", "No", "" or "Read Only" opens the form
                    ' with full access, exactly as "Yes" does.
                    Case Else
                        ' Same year test as above: text comparison against "2018-2019" selects the
                        ' newest form for that year and later.
                        If cboFY.Text >= "2018-2019" Then
                            frmForm24QFY201819New.blnDirectLoad = True
                            frmForm24QFY201819New.MdiParent = Me.MdiParent
                            frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QFY201819New.Show()
                            frmForm24QFY201819New.blnDirectLoad = True
                            frmForm24QFY201819New.cboQuarter.Text = "Q4"
                            frmForm24QFY201819New.cboReturnType.Text = "Original"
                            ' Here the return type is set before the PAN selection; both happen
                            ' while blnDirectLoad is still True.
                            frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                            frmForm24QFY201819New.blnDirectLoad = False
                            frmForm24QFY201819New.LoadFormData()
                            frmForm24QFY201819New.BringToFront()
                        Else
                            ' Older years again split on the salary-column flag, with no lock
                            ' applied afterwards.
                            If blnForm24QSalAddColumnNotApplicable = True Then
                                frmForm24QNew.blnDirectLoad = True
                                frmForm24QNew.MdiParent = Me.MdiParent
                                frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                                frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                                frmForm24QNew.Show()
                                frmForm24QNew.blnDirectLoad = True
                                frmForm24QNew.cboQuarter.Text = "Q4"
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
                                frmForm24Q.cboQuarter.Text = "Q4"
                                frmForm24Q.cboReturnType.Text = "Original"
                                frmForm24Q.cboPANList.SelectedIndex = 0
                                frmForm24Q.blnDirectLoad = False
                                frmForm24Q.LoadFormData()
                                frmForm24Q.BringToFront()
                            End If
                        End If
                        ' Exit Do keeps the While True loop from repeating the open.
                        Exit Do
                End Select
            Loop
        Else
            ' Security off or Admin user: the same year and flag choice opens the form with full
            ' access and no permission lookup.
            If cboFY.Text >= "2018-2019" Then
                frmForm24QFY201819New.blnDirectLoad = True
                frmForm24QFY201819New.MdiParent = Me.MdiParent
                frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                ' Show comes after MdiParent and the assessee labels are set, so the form is
                ' already parented and has both numbers when it first appears.
                frmForm24QFY201819New.Show()
                frmForm24QFY201819New.blnDirectLoad = True
                frmForm24QFY201819New.cboQuarter.Text = "Q4"
                frmForm24QFY201819New.cboReturnType.Text = "Original"
                frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                frmForm24QFY201819New.blnDirectLoad = False
                frmForm24QFY201819New.LoadFormData()
                frmForm24QFY201819New.BringToFront()
            Else
                ' For pre-2018-2019 years the flag again picks frmForm24QNew when True.
                If blnForm24QSalAddColumnNotApplicable = True Then
                    frmForm24QNew.blnDirectLoad = True
                    frmForm24QNew.MdiParent = Me.MdiParent
                    frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmForm24QNew.Show()
                    frmForm24QNew.blnDirectLoad = True
                    frmForm24QNew.cboQuarter.Text = "Q4"
                    frmForm24QNew.cboReturnType.Text = "Original"
                    frmForm24QNew.cboPANList.SelectedIndex = 0
                    frmForm24QNew.blnDirectLoad = False
                    frmForm24QNew.LoadFormData()
                    frmForm24QNew.BringToFront()
                Else
                    ' Otherwise frmForm24Q is used, with the same setup sequence.
                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.MdiParent = Me.MdiParent
                    frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmForm24Q.Show()
                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.cboQuarter.Text = "Q4"
                    frmForm24Q.cboReturnType.Text = "Original"
                    frmForm24Q.cboPANList.SelectedIndex = 0
                    frmForm24Q.blnDirectLoad = False
                    ' As in every branch, LoadFormData follows the preselections and the lowering
                    ' of blnDirectLoad, and BringToFront then raises the form above other MDI
                    ' children.
                    frmForm24Q.LoadFormData()
                    frmForm24Q.BringToFront()
                End If
            End If
        End If
    End Sub

End Class
