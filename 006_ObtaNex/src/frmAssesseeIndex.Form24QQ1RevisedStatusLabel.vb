' Handles a click on the index form's label for a revised first-quarter Form 24Q return. It opens
' one of three Form 24Q editors, chosen by the selected financial year and by
' blnForm24QSalAddColumnNotApplicable, and preloads it with this assessee, quarter Q1, return type
' Revised and the first PAN entry. When password security is on and the user is not Admin, the 24Q
' module permission decides the path: "No" or blank stops with a message, "Read Only" opens the
' editor and then disables its action buttons and locks its three grids, and any other value opens
' it normally. Every opening path uses the same call order: raise blnDirectLoad, attach to the MDI
' parent, copy the assessee numbers, Show, set the selectors with the flag raised, lower the flag,
' call LoadFormData, and bring the editor to the front.
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports Newtonsoft.Json
Imports RestSharp
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each click of lbl24Q1R. The target editor and the level of access are worked out
    ''' again on every click from the current values of cboFY, the permission string and
    ''' blnForm24QSalAddColumnNotApplicable.
    ''' </summary>
    Private Sub lbl24Q1R_Click(sender As System.Object, e As System.EventArgs) Handles lbl24Q1R.Click
        ' The permission lookup runs only when password security is enabled and the access level
        ' is anything other than exactly "Admin". Admin users, and everyone when security is off,
        ' take the Else branch at the end, which opens the editor with full access. Because And
        ' does not short-circuit, both operands are evaluated even when security is off.
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            ' The permission is asked for the "24Q" module. Only "Yes", "Read Only", "No" and the
            ' empty string are matched by name below. Any other returned text falls to Case Else
            ' and opens the editor with full access, just as "Yes" does.
            strPermission = GetModulePermission("24Q")
            Select Case strPermission
                Case "Yes"
                    ' cboFY.Text is compared as a string, character by character, against
                    ' "2018-2019", and equal text passes. For example, "2019-2020" first differs
                    ' at the fourth character, where 9 is greater than 8, so it opens the FY
                    ' 2018-19 editor. "2017-2018" fails at that same position and goes to the
                    ' older editors below.
                    If cboFY.Text >= "2018-2019" Then
                        ' blnDirectLoad is raised before the editor is attached and shown, so it
                        ' is already true during whatever Show sets off on the target form.
                        frmForm24QFY201819New.blnDirectLoad = True

                        ' Assigning this form's own MdiParent places the editor in the same MDI
                        ' container as the index form. If the index form has no MDI parent, the
                        ' value is Nothing and the editor opens as an ordinary top-level window.
                        frmForm24QFY201819New.MdiParent = MdiParent
                        ' The assessee number and the old assessee number reach the editor only as
                        ' label text. The old number is copied unchanged from this form's own
                        ' label.
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        ' Show comes before the selectors are set, so the editor is already on
                        ' screen while the quarter, return type and PAN are filled in.
                        frmForm24QFY201819New.Show()

                        ' The flag is set to true again after Show, so it is certainly true while
                        ' the quarter, return type and PAN selection are assigned, even if code
                        ' run during Show changed it.
                        frmForm24QFY201819New.blnDirectLoad = True
                        ' Quarter and return type are fixed to Q1 and Revised in every path.
                        ' Between clicks only the assessee, the editor and the access level vary.
                        frmForm24QFY201819New.cboQuarter.Text = "Q1"
                        frmForm24QFY201819New.cboReturnType.Text = "Revised"
                        ' Index 0 selects the first PAN in the editor's list. WinForms throws
                        ' ArgumentOutOfRangeException if that list is empty here, so the list must
                        ' already hold an entry by the time Show returns.
                        frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                        ' The flag is lowered before LoadFormData. As a result, every selector
                        ' assignment above runs with blnDirectLoad true, and the explicit load
                        ' below runs with it false. Moving this line after LoadFormData would
                        ' change the state the editor sees while loading.
                        frmForm24QFY201819New.blnDirectLoad = False
                        ' LoadFormData is called once, explicitly, after all three selectors hold
                        ' their final values. BringToFront then raises the editor above the other
                        ' windows in its container.
                        frmForm24QFY201819New.LoadFormData()
                        frmForm24QFY201819New.BringToFront()
                    Else
                        ' Before 2018-2019 the choice depends on
                        ' blnForm24QSalAddColumnNotApplicable: True opens frmForm24QNew, and False
                        ' opens frmForm24Q. Both get the same setup order as the FY 2018-19
                        ' editor.
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            frmForm24QNew.blnDirectLoad = True

                            frmForm24QNew.MdiParent = MdiParent
                            frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QNew.Show()

                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.cboQuarter.Text = "Q1"
                            frmForm24QNew.cboReturnType.Text = "Revised"
                            frmForm24QNew.cboPANList.SelectedIndex = 0
                            frmForm24QNew.blnDirectLoad = False
                            frmForm24QNew.LoadFormData()
                            frmForm24QNew.BringToFront()

                        Else
                            ' frmForm24Q gets the same sequence again. Each permission case holds
                            ' its own copy of these steps, so a change to the order must be made
                            ' in every copy to keep the paths consistent.
                            frmForm24Q.blnDirectLoad = True

                            frmForm24Q.MdiParent = MdiParent
                            frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24Q.Show()

                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.cboQuarter.Text = "Q1"
                            frmForm24Q.cboReturnType.Text = "Revised"
                            frmForm24Q.cboPANList.SelectedIndex = 0
                            frmForm24Q.blnDirectLoad = False
                            frmForm24Q.LoadFormData()
                            frmForm24Q.BringToFront()
                        End If

                    End If

                ' "Read Only" opens the same editor with the same steps as "Yes", then switches
                ' off its editing and output actions once loading has finished.
                Case "Read Only"
                    If cboFY.Text >= "2018-2019" Then
                        frmForm24QFY201819New.blnDirectLoad = True

                        frmForm24QFY201819New.MdiParent = MdiParent
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        frmForm24QFY201819New.Show()

                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.cboQuarter.Text = "Q1"
                        frmForm24QFY201819New.cboReturnType.Text = "Revised"
                        frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                        frmForm24QFY201819New.blnDirectLoad = False
                        frmForm24QFY201819New.LoadFormData()
                        frmForm24QFY201819New.BringToFront()

                        ' The buttons are disabled only after LoadFormData and BringToFront, so
                        ' this lock is the last change the handler makes to the editor. The list
                        ' covers calculation, download, import, export, preview, print, validation
                        ' and verification actions. A button not named here stays enabled in
                        ' read-only mode.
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
                        ' OperationMode.ReadOnly on the challan, TDS and salary sheets stops cell
                        ' editing in the FarPoint grids. Clearing each spread's ContextMenu then
                        ' removes its right-click menu, so these grids are left for viewing only.
                        frmForm24QFY201819New.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        frmForm24QFY201819New.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        frmForm24QFY201819New.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        frmForm24QFY201819New.sprChallan.ContextMenu = Nothing
                        frmForm24QFY201819New.sprTDS.ContextMenu = Nothing
                        frmForm24QFY201819New.sprSalary.ContextMenu = Nothing
                    Else
                        ' The read-only lock for the editors used before 2018-2019 mirrors the one
                        ' above. Each of the three editors has the same 32 buttons disabled and
                        ' the same three sheets locked, so any button added to or removed from the
                        ' lock belongs in all three lists.
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            frmForm24QNew.blnDirectLoad = True

                            frmForm24QNew.MdiParent = MdiParent
                            frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QNew.Show()

                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.cboQuarter.Text = "Q1"
                            frmForm24QNew.cboReturnType.Text = "Revised"
                            frmForm24QNew.cboPANList.SelectedIndex = 0
                            frmForm24QNew.blnDirectLoad = False
                            frmForm24QNew.LoadFormData()
                            frmForm24QNew.BringToFront()

                            ' Same button list as for the FY 2018-19 editor, applied after
                            ' frmForm24QNew has loaded.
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
                            ' Sheet and context-menu lock for frmForm24QNew, matching the FY
                            ' 2018-19 editor.
                            frmForm24QNew.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24QNew.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24QNew.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24QNew.sprChallan.ContextMenu = Nothing
                            frmForm24QNew.sprTDS.ContextMenu = Nothing
                            frmForm24QNew.sprSalary.ContextMenu = Nothing
                        Else

                            ' Read-only path for frmForm24Q. The opening order is the same as in
                            ' the other branches, with the lock added afterwards.
                            frmForm24Q.blnDirectLoad = True

                            frmForm24Q.MdiParent = MdiParent
                            frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24Q.Show()

                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.cboQuarter.Text = "Q1"
                            frmForm24Q.cboReturnType.Text = "Revised"
                            frmForm24Q.cboPANList.SelectedIndex = 0
                            frmForm24Q.blnDirectLoad = False
                            frmForm24Q.LoadFormData()
                            frmForm24Q.BringToFront()

                            ' Same 32 buttons as the other two read-only blocks, applied after
                            ' frmForm24Q has loaded.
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
                            ' The grid lock completes the read-only setup for frmForm24Q. After
                            ' this the handler changes nothing more on the editor.
                            frmForm24Q.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24Q.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24Q.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24Q.sprChallan.ContextMenu = Nothing
                            frmForm24Q.sprTDS.ContextMenu = Nothing
                            frmForm24Q.sprSalary.ContextMenu = Nothing
                        End If

                    End If

                ' A permission of "No" or an empty string shows the message and leaves without
                ' opening or touching any editor.
                Case "No", ""
                    MsgBox("You don't have permission for Form 24Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub

                ' Any permission text not matched above opens the editor with full access, the
                ' same as "Yes", with no buttons disabled and the grids left editable.
                Case Else
                    If cboFY.Text >= "2018-2019" Then
                        frmForm24QFY201819New.blnDirectLoad = True

                        frmForm24QFY201819New.MdiParent = MdiParent
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        frmForm24QFY201819New.Show()

                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.cboQuarter.Text = "Q1"
                        frmForm24QFY201819New.cboReturnType.Text = "Revised"
                        frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                        frmForm24QFY201819New.blnDirectLoad = False
                        frmForm24QFY201819New.LoadFormData()
                        frmForm24QFY201819New.BringToFront()
                    Else
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            frmForm24QNew.blnDirectLoad = True

                            frmForm24QNew.MdiParent = MdiParent
                            frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QNew.Show()

                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.cboQuarter.Text = "Q1"
                            frmForm24QNew.cboReturnType.Text = "Revised"
                            frmForm24QNew.cboPANList.SelectedIndex = 0
                            frmForm24QNew.blnDirectLoad = False
                            frmForm24QNew.LoadFormData()
                            frmForm24QNew.BringToFront()

                        Else
                            frmForm24Q.blnDirectLoad = True

                            frmForm24Q.MdiParent = MdiParent
                            frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24Q.Show()

                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.cboQuarter.Text = "Q1"
                            frmForm24Q.cboReturnType.Text = "Revised"
                            frmForm24Q.cboPANList.SelectedIndex = 0
                            frmForm24Q.blnDirectLoad = False
                            frmForm24Q.LoadFormData()
                            frmForm24Q.BringToFront()
                        End If

                    End If
            End Select
        Else
            ' With security off or an Admin user, no permission is looked up. The editor opens
            ' with full access, using the same year comparison and flag-based choice as the
            ' permission paths.
            If cboFY.Text >= "2018-2019" Then
                frmForm24QFY201819New.blnDirectLoad = True

                frmForm24QFY201819New.MdiParent = MdiParent
                frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frmForm24QFY201819New.Show()

                frmForm24QFY201819New.blnDirectLoad = True
                frmForm24QFY201819New.cboQuarter.Text = "Q1"
                frmForm24QFY201819New.cboReturnType.Text = "Revised"
                frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                frmForm24QFY201819New.blnDirectLoad = False
                frmForm24QFY201819New.LoadFormData()
                frmForm24QFY201819New.BringToFront()
            Else
                ' The flag chooses between the two older editors here exactly as it does in the
                ' permission paths.
                If blnForm24QSalAddColumnNotApplicable = True Then
                    frmForm24QNew.blnDirectLoad = True

                    frmForm24QNew.MdiParent = MdiParent
                    frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmForm24QNew.Show()

                    frmForm24QNew.blnDirectLoad = True
                    frmForm24QNew.cboQuarter.Text = "Q1"
                    frmForm24QNew.cboReturnType.Text = "Revised"
                    frmForm24QNew.cboPANList.SelectedIndex = 0
                    frmForm24QNew.blnDirectLoad = False
                    frmForm24QNew.LoadFormData()
                    frmForm24QNew.BringToFront()

                Else

                    ' Full-access opening of frmForm24Q. It follows the same order as every other
                    ' path, and no lock is applied afterwards.
                    frmForm24Q.blnDirectLoad = True

                    frmForm24Q.MdiParent = MdiParent
                    frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmForm24Q.Show()

                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.cboQuarter.Text = "Q1"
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
