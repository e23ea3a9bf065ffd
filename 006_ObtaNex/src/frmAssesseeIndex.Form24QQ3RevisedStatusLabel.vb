' Handles a click on lbl24Q3R by opening a 24Q entry form preset to quarter Q3 and return type
' Revised for the current assessee. It picks one of three form variants and applies the user's
' module permission. The permission check runs only when blnEnablePasswordSecurity is True and
' strAccessLevel is not Admin; otherwise the form opens with full access. The form is chosen by
' comparing cboFY.Text with "2018-2019", then by blnForm24QSalAddColumnNotApplicable. Every branch
' makes the same calls on the target form in the same order: raise blnDirectLoad, parent it, copy
' the assessee labels, Show, preset the selectors, clear blnDirectLoad, call LoadFormData and
' bring it forward.
Partial Public Class frmAssesseeIndex
    Inherits Form

    ''' <summary>
    ''' A "No" or empty permission stops with a message before any form is touched. "Read Only"
    ''' opens the same form as "Yes" and then locks its buttons, grids and context menus. Any other
    ''' permission value behaves exactly like "Yes".
    ''' </summary>
    Private Sub lbl24Q3R_Click(sender As Object, e As EventArgs) Handles lbl24Q3R.Click
        ' And does not short-circuit, so both sides are evaluated; each is a plain comparison, so
        ' this has no side effect. Admins, and runs with password security off, skip
        ' GetModulePermission and fall to the outer Else, which matches the "Yes" path.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' Only the exact texts "Yes", "No", "" and "Read Only" are matched below. Any other
            ' value reaches Case Else and gets full access.
            strModulePermission = GetModulePermission("24Q")
            Select Case strModulePermission
                Case "Yes"
                    ' This is a string comparison, not a date test: characters are compared left
                    ' to right. "2019-2020" passes because its fourth character 9 is greater than
                    ' 8, while "2017-2018" fails at the same position and takes the older-form
                    ' branch. The test holds only while the text keeps the four-digit year first.
                    If cboFY.Text >= "2018-2019" Then
                        ' blnDirectLoad is raised before the form is parented and shown, so it is
                        ' already True during whatever the form runs while becoming visible.
                        frmForm24QFY201819New.blnDirectLoad = True
                        ' MdiParent comes from this form, so the target opens inside the same MDI
                        ' container as the assessee index.
                        frmForm24QFY201819New.MdiParent = Me.MdiParent
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        ' The assessee labels are copied before Show, so they are already filled
                        ' when the form appears.
                        frmForm24QFY201819New.Show()
                        ' Set True again after Show so the flag is certain to be True while the
                        ' three selectors below change, whatever ran during Show.
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.cboQuarter.Text = "Q3"
                        frmForm24QFY201819New.cboReturnType.Text = "Revised"
                        ' Selects the first PAN entry. cboPANList must hold at least one item by
                        ' now, since index 0 on an empty ComboBox raises
                        ' ArgumentOutOfRangeException.
                        frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                        ' Cleared only after every preset is applied, so LoadFormData on the next
                        ' line runs with the flag False and loads once for the final Q3, Revised,
                        ' first-PAN selection.
                        frmForm24QFY201819New.blnDirectLoad = False
                        frmForm24QFY201819New.LoadFormData()
                        frmForm24QFY201819New.BringToFront()
                    Else
						' Below 2018-2019, the choice between frmForm24QNew and frmForm24Q rests
						' only on this flag. Both forms get the identical preset sequence.
						If blnForm24QSalAddColumnNotApplicable = True Then
							frmForm24QNew.blnDirectLoad = True
							frmForm24QNew.MdiParent = Me.MdiParent
							frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
							frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
							frmForm24QNew.Show()
							frmForm24QNew.blnDirectLoad = True
							frmForm24QNew.cboQuarter.Text = "Q3"
							frmForm24QNew.cboReturnType.Text = "Revised"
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
							frmForm24Q.cboReturnType.Text = "Revised"
							frmForm24Q.cboPANList.SelectedIndex = 0
							frmForm24Q.blnDirectLoad = False
							frmForm24Q.LoadFormData()
							frmForm24Q.BringToFront()
						End If
                        
                    End If
                Case "No", ""
                    ' Returns without showing or changing any form, so forms already open stay as
                    ' they were.
                    MsgBox("You don't have permission for Form 24Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    ' Form selection is the same as in the "Yes" case; the difference is the
                    ' locking applied after the form has loaded.
                    If cboFY.Text >= "2018-2019" Then
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.MdiParent = Me.MdiParent
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        frmForm24QFY201819New.Show()
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.cboQuarter.Text = "Q3"
                        frmForm24QFY201819New.cboReturnType.Text = "Revised"
                        frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                        frmForm24QFY201819New.blnDirectLoad = False
                        frmForm24QFY201819New.LoadFormData()
                        frmForm24QFY201819New.BringToFront()

                        ' Locking runs after LoadFormData and BringToFront, so it overrides any
                        ' enabling the load does; moving these lines above LoadFormData could let
                        ' the load re-enable them. The list covers calculation, import, export,
                        ' download, preview, print, validation and verification buttons. A new
                        ' button on the target form stays enabled unless it is added to each of
                        ' the three lists.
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

                        'if control is disable then grid will not make readonly, so following on comon line is setting make read only
                        frmForm24QFY201819New.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        frmForm24QFY201819New.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        frmForm24QFY201819New.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

                        ' Setting ContextMenu to Nothing removes the right-click menu from the
                        ' three spreads, so its commands are no longer offered alongside the
                        ' read-only sheets.
                        frmForm24QFY201819New.sprChallan.ContextMenu = Nothing
                        frmForm24QFY201819New.sprTDS.ContextMenu = Nothing
                        frmForm24QFY201819New.sprSalary.ContextMenu = Nothing
                    Else
						' Read-only path for years before 2018-2019; it repeats the lock-down on
						' whichever older form the flag selects.
						If blnForm24QSalAddColumnNotApplicable = True Then
							frmForm24QNew.blnDirectLoad = True
							frmForm24QNew.MdiParent = Me.MdiParent
							frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
							frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
							frmForm24QNew.Show()
							frmForm24QNew.blnDirectLoad = True
							frmForm24QNew.cboQuarter.Text = "Q3"
							frmForm24QNew.cboReturnType.Text = "Revised"
							frmForm24QNew.cboPANList.SelectedIndex = 0
							frmForm24QNew.blnDirectLoad = False
							frmForm24QNew.LoadFormData()
							frmForm24QNew.BringToFront()

							' This is the same button list as for the 2018-2019 form; keep the
							' three lists in step when buttons change.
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

							'if control is disable then grid will not make readonly, so following on comon line is setting make read only
							frmForm24QNew.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
							frmForm24QNew.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
							frmForm24QNew.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

							frmForm24QNew.sprChallan.ContextMenu = Nothing
							frmForm24QNew.sprTDS.ContextMenu = Nothing
							frmForm24QNew.sprSalary.ContextMenu = Nothing
						Else
							' frmForm24Q gets the same lock-down as the other two forms, applied
							' after its own LoadFormData call.
							frmForm24Q.blnDirectLoad = True
							frmForm24Q.MdiParent = Me.MdiParent
							frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
							frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
							frmForm24Q.Show()
							frmForm24Q.blnDirectLoad = True
							frmForm24Q.cboQuarter.Text = "Q3"
							frmForm24Q.cboReturnType.Text = "Revised"
							frmForm24Q.cboPANList.SelectedIndex = 0
							frmForm24Q.blnDirectLoad = False
							frmForm24Q.LoadFormData()
							frmForm24Q.BringToFront()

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

							'if control is disable then grid will not make readonly, so following on comon line is setting make read only
							frmForm24Q.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
							frmForm24Q.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
							frmForm24Q.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

							frmForm24Q.sprChallan.ContextMenu = Nothing
							frmForm24Q.sprTDS.ContextMenu = Nothing
							frmForm24Q.sprSalary.ContextMenu = Nothing
						End If
                       
                    End If
                ' Any permission text other than "Yes", "No", "" and "Read Only" lands here and
                ' opens the chosen form with full access, exactly as "Yes" does.
                Case Else
                    If cboFY.Text >= "2018-2019" Then
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.MdiParent = Me.MdiParent
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        frmForm24QFY201819New.Show()
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.cboQuarter.Text = "Q3"
                        frmForm24QFY201819New.cboReturnType.Text = "Revised"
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
							frmForm24QNew.cboReturnType.Text = "Revised"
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
							frmForm24Q.cboReturnType.Text = "Revised"
							frmForm24Q.cboPANList.SelectedIndex = 0
							frmForm24Q.blnDirectLoad = False
							frmForm24Q.LoadFormData()
							frmForm24Q.BringToFront()
						End If
                        
                    End If
            End Select
        Else
            ' Reached when security is off or the user is Admin. It uses the same three-way form
            ' choice and call order as the "Yes" case, with no lock-down.
            If cboFY.Text >= "2018-2019" Then
                frmForm24QFY201819New.blnDirectLoad = True
                frmForm24QFY201819New.MdiParent = Me.MdiParent
                frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frmForm24QFY201819New.Show()
                frmForm24QFY201819New.blnDirectLoad = True
                frmForm24QFY201819New.cboQuarter.Text = "Q3"
                frmForm24QFY201819New.cboReturnType.Text = "Revised"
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
					frmForm24QNew.cboReturnType.Text = "Revised"
					frmForm24QNew.cboPANList.SelectedIndex = 0
					frmForm24QNew.blnDirectLoad = False
					frmForm24QNew.LoadFormData()
					frmForm24QNew.BringToFront()
				Else
					' Fallback when the year is before 2018-2019 and
					' blnForm24QSalAddColumnNotApplicable is False.
					frmForm24Q.blnDirectLoad = True
					frmForm24Q.MdiParent = Me.MdiParent
					frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
					frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
					frmForm24Q.Show()
					frmForm24Q.blnDirectLoad = True
					frmForm24Q.cboQuarter.Text = "Q3"
					frmForm24Q.cboReturnType.Text = "Revised"
					frmForm24Q.cboPANList.SelectedIndex = 0
					frmForm24Q.blnDirectLoad = False
					frmForm24Q.LoadFormData()
					frmForm24Q.BringToFront()
				End If
                
            End If
        End If

    End Sub
End Class
