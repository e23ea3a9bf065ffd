' Opens the quarter-one Form 24Q screen for the current assessee when its status label is clicked.
' It chooses among three form variants and applies the user's module permission. The handler first
' decides whether a permission check applies, then picks a variant by financial year and by the
' salary-column setting. Every variant is driven through the same fixed sequence: flag direct
' load, attach to this form's MDI parent, pass the assessee numbers, show, preset quarter, return
' type and PAN, clear the flag, load data, and bring to front. For read-only access the same
' sequence is followed by disabling the target's action buttons and locking its three spread
' sheets.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each branch sets the target form's controls from outside, so the control names used here
    ''' must stay in step with those forms.
    ''' </summary>
    Private Sub lbl24Q1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24Q1.Click
        ' The permission check applies only when password security is on and the user is not at
        ' the "Admin" level; otherwise the final Else opens the form with full access. Both
        ' operands are evaluated because And does not short-circuit.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            ' The permission string for module "24Q" decides everything below.
            strPermission = GetModulePermission("24Q")
            ' The "Yes" case and Case Else do identical work, so only "No", empty and "Read Only"
            ' change what happens.
            Select Case strPermission
                Case "Yes"
                    ' Financial years are compared as text, which works because the combo holds
                    ' fixed-width "yyyy-yyyy" strings. For example "2017-2018" sorts before
                    ' "2018-2019" ('7' is less than '8' at the fourth character) and goes to the
                    ' older forms, while "2020-2021" sorts after it and opens the newer form. An
                    ' empty year also sorts first and falls to the older forms.
                    If cboFY.Text >= "2018-2019" Then
                        ' The direct-load flag is raised before the target is shown and its combo
                        ' boxes are changed, and it is lowered just before LoadFormData.
                        frmForm24QFY201819New.blnDirectLoad = True
                        ' Sharing this form's MDI parent opens the target as a sibling child
                        ' window in the same container.
                        frmForm24QFY201819New.MdiParent = Me.MdiParent
                        ' The current assessee number is written into a label on the target,
                        ' converted to text, along with the old number shown on this form.
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        ' Show comes before the combo assignments, so the target is already
                        ' displayed when its quarter, return type and PAN are preset.
                        frmForm24QFY201819New.Show()
                        ' Set again after Show, so the flag is True while the quarter, return type
                        ' and PAN selection change below.
                        frmForm24QFY201819New.blnDirectLoad = True
                        ' Quarter is fixed at "Q1" and return type at "Original" for this label.
                        frmForm24QFY201819New.cboQuarter.Text = "Q1"
                        frmForm24QFY201819New.cboReturnType.Text = "Original"
                        ' Picks the first PAN entry. WinForms throws ArgumentOutOfRangeException
                        ' on an empty list, so the target's PAN list must hold at least one item
                        ' by the time Show returns.
                        frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                        frmForm24QFY201819New.blnDirectLoad = False
                        ' LoadFormData runs only after the flag is cleared and all three
                        ' selections are in place, so it sees the quarter, return type and PAN set
                        ' above.
                        frmForm24QFY201819New.LoadFormData()
                        ' Brings the window forward in case it was already open behind other child
                        ' windows.
                        frmForm24QFY201819New.BringToFront()
                    Else
                        ' Below 2018-2019 the salary-column setting picks between the two older
                        ' variants, and True selects frmForm24QNew.
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.MdiParent = Me.MdiParent
                            frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QNew.Show()
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.cboQuarter.Text = "Q1"
                            frmForm24QNew.cboReturnType.Text = "Original"
                            frmForm24QNew.cboPANList.SelectedIndex = 0
                            frmForm24QNew.blnDirectLoad = False
                            frmForm24QNew.LoadFormData()
                            frmForm24QNew.BringToFront()
                        Else
                            ' This is the variant for earlier years when the salary-column setting
                            ' is False, and it follows the same steps as the others.
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.MdiParent = Me.MdiParent
                            frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24Q.Show()
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.cboQuarter.Text = "Q1"
                            frmForm24Q.cboReturnType.Text = "Original"
                            frmForm24Q.cboPANList.SelectedIndex = 0
                            frmForm24Q.blnDirectLoad = False
                            frmForm24Q.LoadFormData()
                            frmForm24Q.BringToFront()
                        End If
                    End If
                ' An empty permission string counts as a refusal, so a user with no stored
                ' permission is blocked.
                Case "No", ""
                    ' Nothing is opened on this path; the message names the module and points the
                    ' user to an administrator.
                    MsgBox("You don't have permission for Form 24Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub

                ' Read-only users get the same form, opened the same way, and it is then locked
                ' down after loading.
                Case "Read Only"
                    ' The year split is the same as in the "Yes" case, so a read-only user sees
                    ' the variant a full user would.
                    If cboFY.Text >= "2018-2019" Then
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.MdiParent = Me.MdiParent
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        frmForm24QFY201819New.Show()
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.cboQuarter.Text = "Q1"
                        frmForm24QFY201819New.cboReturnType.Text = "Original"
                        frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                        frmForm24QFY201819New.blnDirectLoad = False
                        frmForm24QFY201819New.LoadFormData()
                        frmForm24QFY201819New.BringToFront()

                        ' Locking is applied after LoadFormData and BringToFront, so it is the
                        ' last change this handler makes to the target.
                        frmForm24QFY201819New.btnAutoCalculateTax.Enabled = False
                        ' The buttons disabled here cover calculation, import, export, download,
                        ' fill, validation, verification, preview and print actions. Any button
                        ' not named in this list stays as the target form left it.
                        frmForm24QFY201819New.btnCalculateInterest.Enabled = False
                        frmForm24QFY201819New.btnCalculateInterest2.Enabled = False
                        frmForm24QFY201819New.btnCopyAddress.Enabled = False 'Disable Copy Address for read only user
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
                        ' editing in the FarPoint grids.
                        frmForm24QFY201819New.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                        frmForm24QFY201819New.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                        frmForm24QFY201819New.sprSalary_Sheet1.OperationMode = OperationMode.ReadOnly
                        ' Clearing each spread's context menu removes its right-click commands,
                        ' which disabling the buttons alone does not reach.
                        frmForm24QFY201819New.sprChallan.ContextMenu = Nothing
                        frmForm24QFY201819New.sprTDS.ContextMenu = Nothing
                        frmForm24QFY201819New.sprSalary.ContextMenu = Nothing
                    Else
                        ' The older-year split is repeated inside the read-only case with the same
                        ' salary-column test.
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.MdiParent = Me.MdiParent
                            frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QNew.Show()
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.cboQuarter.Text = "Q1"
                            frmForm24QNew.cboReturnType.Text = "Original"
                            frmForm24QNew.cboPANList.SelectedIndex = 0
                            frmForm24QNew.blnDirectLoad = False
                            frmForm24QNew.LoadFormData()
                            frmForm24QNew.BringToFront()
                            'Disable editing and calculation buttons for Read Only User
                            frmForm24QNew.btnAutoCalculateTax.Enabled = False
                            ' The three read-only lists name the same 32 buttons and the same
                            ' three sheets, so a change to one list needs the same change in the
                            ' other two.
                            frmForm24QNew.btnCalculateInterest.Enabled = False
                            frmForm24QNew.btnCalculateInterest2.Enabled = False
                            frmForm24QNew.btnCopyAddress.Enabled = False 'Disable Copy Address for read only user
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
                            ' Sheet locking and context-menu removal here match the newer form's
                            ' read-only path.
                            frmForm24QNew.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                            frmForm24QNew.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                            frmForm24QNew.sprSalary_Sheet1.OperationMode = OperationMode.ReadOnly
                            frmForm24QNew.sprChallan.ContextMenu = Nothing
                            frmForm24QNew.sprTDS.ContextMenu = Nothing
                            frmForm24QNew.sprSalary.ContextMenu = Nothing
                        Else
                            ' The oldest variant in read-only mode is opened first and then locked
                            ' with the same list.
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.MdiParent = Me.MdiParent
                            frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24Q.Show()
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.cboQuarter.Text = "Q1"
                            frmForm24Q.cboReturnType.Text = "Original"
                            frmForm24Q.cboPANList.SelectedIndex = 0
                            frmForm24Q.blnDirectLoad = False
                            frmForm24Q.LoadFormData()
                            frmForm24Q.BringToFront()
                            'Disable editing and calculation buttons for Read Only User
                            frmForm24Q.btnAutoCalculateTax.Enabled = False
                            frmForm24Q.btnCalculateInterest.Enabled = False
                            frmForm24Q.btnCalculateInterest2.Enabled = False
                            frmForm24Q.btnCopyAddress.Enabled = False 'Disable Copy Address for read only user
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
                            ' This is the last step of the read-only path for the oldest variant,
                            ' and nothing in this handler re-enables these controls.
                            frmForm24Q.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
                            frmForm24Q.sprTDS_Sheet1.OperationMode = OperationMode.ReadOnly
                            frmForm24Q.sprSalary_Sheet1.OperationMode = OperationMode.ReadOnly
                            frmForm24Q.sprChallan.ContextMenu = Nothing
                            frmForm24Q.sprTDS.ContextMenu = Nothing
                            frmForm24Q.sprSalary.ContextMenu = Nothing
                        End If
                    End If
                ' Any permission value not matched above opens the form with full access, exactly
                ' as the "Yes" case does.
                Case Else
                    ' The three-way variant choice matches the "Yes" case, and no controls are
                    ' disabled.
                    If cboFY.Text >= "2018-2019" Then
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.MdiParent = Me.MdiParent
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        frmForm24QFY201819New.Show()
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.cboQuarter.Text = "Q1"
                        frmForm24QFY201819New.cboReturnType.Text = "Original"
                        frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                        frmForm24QFY201819New.blnDirectLoad = False
                        frmForm24QFY201819New.LoadFormData()
                        frmForm24QFY201819New.BringToFront()
                    Else
                        ' With no lock-down in this case, the salary-column test alone picks
                        ' frmForm24QNew or frmForm24Q.
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.MdiParent = Me.MdiParent
                            frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QNew.Show()
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.cboQuarter.Text = "Q1"
                            frmForm24QNew.cboReturnType.Text = "Original"
                            frmForm24QNew.cboPANList.SelectedIndex = 0
                            frmForm24QNew.blnDirectLoad = False
                            frmForm24QNew.LoadFormData()
                            frmForm24QNew.BringToFront()
                        Else
                            ' The oldest variant opens here with full access, using the same step
                            ' order as every other branch.
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.MdiParent = Me.MdiParent
                            frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24Q.Show()
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.cboQuarter.Text = "Q1"
                            frmForm24Q.cboReturnType.Text = "Original"
                            frmForm24Q.cboPANList.SelectedIndex = 0
                            frmForm24Q.blnDirectLoad = False
                            frmForm24Q.LoadFormData()
                            frmForm24Q.BringToFront()
                        End If
                    End If
            End Select
        Else
            ' This path is reached when security is off or the user is "Admin"; no permission
            ' lookup is made and the form opens with full access.
            If cboFY.Text >= "2018-2019" Then
                frmForm24QFY201819New.blnDirectLoad = True
                frmForm24QFY201819New.MdiParent = Me.MdiParent
                frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frmForm24QFY201819New.Show()
                frmForm24QFY201819New.blnDirectLoad = True
                frmForm24QFY201819New.cboQuarter.Text = "Q1"
                frmForm24QFY201819New.cboReturnType.Text = "Original"
                frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                frmForm24QFY201819New.blnDirectLoad = False
                frmForm24QFY201819New.LoadFormData()
                frmForm24QFY201819New.BringToFront()
            Else
                ' The variant rule is the same as on every other path: year first, then the
                ' salary-column setting.
                If blnForm24QSalAddColumnNotApplicable = True Then
                    frmForm24QNew.blnDirectLoad = True
                    frmForm24QNew.MdiParent = Me.MdiParent
                    frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmForm24QNew.Show()
                    frmForm24QNew.blnDirectLoad = True
                    frmForm24QNew.cboQuarter.Text = "Q1"
                    frmForm24QNew.cboReturnType.Text = "Original"
                    frmForm24QNew.cboPANList.SelectedIndex = 0
                    frmForm24QNew.blnDirectLoad = False
                    frmForm24QNew.LoadFormData()
                    frmForm24QNew.BringToFront()
                Else
                    ' The oldest variant for admin or unsecured use follows the same sequence,
                    ' with LoadFormData called only after the direct-load flag is cleared.
                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.MdiParent = Me.MdiParent
                    frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmForm24Q.Show()
                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.cboQuarter.Text = "Q1"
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
