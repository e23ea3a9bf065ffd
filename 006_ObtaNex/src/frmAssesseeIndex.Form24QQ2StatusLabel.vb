' Opens the Form 24Q entry screen for the second quarter of an original return when the user
' clicks the Q2 status label of the assessee index. The click handler first decides whether a
' permission check applies. It then picks one of three entry forms by financial year and a
' salary-column flag. Each form is driven the same way: mark it as directly loaded, attach it to
' the same MDI parent, pass the assessee numbers, show it, set quarter, return type and first PAN,
' clear the flag and load its data. Under a read-only permission the chosen form is also locked
' after loading: its action buttons are disabled, its three grids are made read-only and their
' context menus are removed.
Imports System.Data.OleDb
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Newtonsoft
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient
Imports System.ServiceModel.OperationContext


Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each target form is reached through its Visual Basic default instance. Repeated clicks
    ''' therefore reuse one open window per form type, and closing a form makes the next click
    ''' create a fresh one. The three-way choice of form is repeated in every branch below: a year
    ''' from 2018-2019 on wins over the salary-column flag, so the flag only matters for earlier
    ''' years.
    ''' </summary>
    Private Sub lbl24Q2_Click(sender As Object, e As EventArgs) Handles lbl24Q2.Click
        ' The permission lookup applies only when password security is on and the access level is
        ' anything other than "Admin". With security off, or for an administrator, control goes
        ' straight to the outer Else and the form opens with full access.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' The answer for module "24Q" is matched below as exact text. "Yes", "No", "" and
            ' "Read Only" are handled explicitly, and any other value falls to the last Else,
            ' which opens the form with full access like "Yes".
            strModulePermission = GetModulePermission("24Q")

            If strModulePermission = "Yes" Then
                ' The financial year is compared as text, character by character, not as a number.
                ' With "2019-2020" the fourth character 9 is greater than 8, so the newer form is
                ' chosen. "2017-2018" is smaller and moves on to the flag test. An empty selection
                ' is also smaller than "2018-2019" and is treated as an older year.
                If cboFY.Text >= "2018-2019" Then
                    'Form Show and set parameters
                    frmForm24QFY201819New.blnDirectLoad = True
                    ' The entry form becomes a sibling child window of the MDI parent that hosts
                    ' the index form, not a separate top-level window.
                    frmForm24QFY201819New.MdiParent = Me.MdiParent
                    ' The current and old assessee numbers shown on the index are handed to the
                    ' target form through its two labels before it is shown.
                    frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24QFY201819New.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    ' Show comes before the combo box assignments, so the form and its controls
                    ' exist first. If the form is already open, the assignments below overwrite
                    ' whatever quarter, return type and PAN it was showing.
                    frmForm24QFY201819New.Show()
                    ' The flag is raised again after Show, so it is True while the quarter, return
                    ' type and PAN are set, whatever happened during Show.
                    frmForm24QFY201819New.blnDirectLoad = True
                    ' This label always opens the second quarter of an original return, regardless
                    ' of what was selected on the form before.
                    frmForm24QFY201819New.cboQuarter.Text = "Q2"
                    frmForm24QFY201819New.cboReturnType.Text = "Original"
                    ' Index 0 picks the first PAN in the list and needs the list to hold at least
                    ' one entry. On an empty combo box, setting SelectedIndex to 0 throws
                    ' ArgumentOutOfRangeException, and the handler stops before LoadFormData.
                    frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                    ' The flag is lowered only after all three selections are made, so the
                    ' explicit LoadFormData call that follows runs with quarter, return type and
                    ' PAN already in place.
                    frmForm24QFY201819New.blnDirectLoad = False
                    ' LoadFormData is called once, after the selections. Moving it above the flag
                    ' reset or the combo assignments would load data for whatever values the form
                    ' held before.
                    frmForm24QFY201819New.LoadFormData()
                    ' BringToFront raises the form above the other MDI children, which matters
                    ' when the default instance was already open behind them.
                    frmForm24QFY201819New.BringToFront()
                ElseIf blnForm24QSalAddColumnNotApplicable = True Then
                    'Form Show and set parameters
                    frmForm24QNew.blnDirectLoad = True
                    ' The same sequence as the newer-year form, applied to the form used for years
                    ' before 2018-2019 when the salary-column flag is set.
                    frmForm24QNew.MdiParent = Me.MdiParent
                    frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24QNew.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    frmForm24QNew.Show()
                    frmForm24QNew.blnDirectLoad = True
                    frmForm24QNew.cboQuarter.Text = "Q2"
                    frmForm24QNew.cboReturnType.Text = "Original"
                    frmForm24QNew.cboPANList.SelectedIndex = 0
                    frmForm24QNew.blnDirectLoad = False
                    frmForm24QNew.LoadFormData()
                    frmForm24QNew.BringToFront()
                Else
                    'Form Show and set parameters
                    frmForm24Q.blnDirectLoad = True
                    ' This is the fallback form for years before 2018-2019 when the salary-column
                    ' flag is not set. Its steps and their order match the two forms above.
                    frmForm24Q.MdiParent = Me.MdiParent
                    frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    frmForm24Q.Show()
                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.cboQuarter.Text = "Q2"
                    frmForm24Q.cboReturnType.Text = "Original"
                    frmForm24Q.cboPANList.SelectedIndex = 0
                    frmForm24Q.blnDirectLoad = False
                    frmForm24Q.LoadFormData()
                    frmForm24Q.BringToFront()
                End If
            ElseIf strModulePermission = "No" OrElse strModulePermission = "" Then
                ' With a "No" or an empty answer from the lookup, the user gets an information box
                ' and no form is opened or changed.
                MsgBox("You don't have permission for Form 24Q. Contact your Admin User of e-TDS Software", vbInformation)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                ' Read-only users get the same form choice and the same opening sequence as full
                ' users. The locking is applied afterwards to the already loaded form.
                If cboFY.Text >= "2018-2019" Then
                    'Form Show and set parameters
                    frmForm24QFY201819New.blnDirectLoad = True
                    frmForm24QFY201819New.MdiParent = Me.MdiParent
                    frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24QFY201819New.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    frmForm24QFY201819New.Show()
                    frmForm24QFY201819New.blnDirectLoad = True
                    frmForm24QFY201819New.cboQuarter.Text = "Q2"
                    frmForm24QFY201819New.cboReturnType.Text = "Original"
                    frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                    frmForm24QFY201819New.blnDirectLoad = False
                    frmForm24QFY201819New.LoadFormData()
                    frmForm24QFY201819New.BringToFront()

                    ' These buttons are disabled only after LoadFormData and BringToFront, so
                    ' loading runs with the form in its normal state. Nothing in this handler
                    ' enables them again, so on a default instance that stays open they remain
                    ' disabled until the form is closed.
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

                    ' OperationMode.ReadOnly on each FarPoint sheet prevents editing of cells in
                    ' the challan, TDS and salary grids, while the loaded data stays visible.
                    frmForm24QFY201819New.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm24QFY201819New.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm24QFY201819New.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    ' Setting each grid's ContextMenu to Nothing removes its right-click menu, so
                    ' commands offered there are not reachable while the buttons are disabled.
                    frmForm24QFY201819New.sprChallan.ContextMenu = Nothing
                    frmForm24QFY201819New.sprTDS.ContextMenu = Nothing
                    frmForm24QFY201819New.sprSalary.ContextMenu = Nothing
                ElseIf blnForm24QSalAddColumnNotApplicable = True Then
                    'Form Show and set parameters
                    frmForm24QNew.blnDirectLoad = True
                    frmForm24QNew.MdiParent = Me.MdiParent
                    frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24QNew.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    frmForm24QNew.Show()
                    frmForm24QNew.blnDirectLoad = True
                    frmForm24QNew.cboQuarter.Text = "Q2"
                    frmForm24QNew.cboReturnType.Text = "Original"
                    frmForm24QNew.cboPANList.SelectedIndex = 0
                    frmForm24QNew.blnDirectLoad = False
                    frmForm24QNew.LoadFormData()
                    frmForm24QNew.BringToFront()

                    ' The same set of buttons is disabled as on the newer-year form. Each of the
                    ' three forms must expose controls with exactly these names for this handler
                    ' to compile.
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

                    ' The grids are locked the same way as on the newer-year form.
                    frmForm24QNew.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm24QNew.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm24QNew.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm24QNew.sprChallan.ContextMenu = Nothing
                    frmForm24QNew.sprTDS.ContextMenu = Nothing
                    frmForm24QNew.sprSalary.ContextMenu = Nothing
                Else
                    'Form Show and set parameters
                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.MdiParent = Me.MdiParent
                    frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    frmForm24Q.Show()
                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.cboQuarter.Text = "Q2"
                    frmForm24Q.cboReturnType.Text = "Original"
                    frmForm24Q.cboPANList.SelectedIndex = 0
                    frmForm24Q.blnDirectLoad = False
                    frmForm24Q.LoadFormData()
                    frmForm24Q.BringToFront()

                    ' Locking for the fallback form matches the two forms above, button for
                    ' button.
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

                    ' Grid lock and menu removal match the other two forms, so all three read-only
                    ' paths leave the same controls usable.
                    frmForm24Q.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm24Q.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm24Q.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm24Q.sprChallan.ContextMenu = Nothing
                    frmForm24Q.sprTDS.ContextMenu = Nothing
                    frmForm24Q.sprSalary.ContextMenu = Nothing
                End If
            Else
                ' Reached for any permission text other than "Yes", "No", "" or "Read Only". The
                ' form opens exactly as on the "Yes" path, with nothing disabled.
                If cboFY.Text >= "2018-2019" Then
                    'Form Show and set parameters
                    frmForm24QFY201819New.blnDirectLoad = True
                    frmForm24QFY201819New.MdiParent = Me.MdiParent
                    frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24QFY201819New.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    frmForm24QFY201819New.Show()
                    frmForm24QFY201819New.blnDirectLoad = True
                    frmForm24QFY201819New.cboQuarter.Text = "Q2"
                    frmForm24QFY201819New.cboReturnType.Text = "Original"
                    frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                    frmForm24QFY201819New.blnDirectLoad = False
                    frmForm24QFY201819New.LoadFormData()
                    frmForm24QFY201819New.BringToFront()
                ElseIf blnForm24QSalAddColumnNotApplicable = True Then
                    'Form Show and set parameters
                    frmForm24QNew.blnDirectLoad = True
                    frmForm24QNew.MdiParent = Me.MdiParent
                    frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24QNew.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    frmForm24QNew.Show()
                    frmForm24QNew.blnDirectLoad = True
                    frmForm24QNew.cboQuarter.Text = "Q2"
                    frmForm24QNew.cboReturnType.Text = "Original"
                    frmForm24QNew.cboPANList.SelectedIndex = 0
                    frmForm24QNew.blnDirectLoad = False
                    frmForm24QNew.LoadFormData()
                    frmForm24QNew.BringToFront()
                Else
                    'Form Show and set parameters
                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.MdiParent = Me.MdiParent
                    frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                    frmForm24Q.Show()
                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.cboQuarter.Text = "Q2"
                    frmForm24Q.cboReturnType.Text = "Original"
                    frmForm24Q.cboPANList.SelectedIndex = 0
                    frmForm24Q.blnDirectLoad = False
                    frmForm24Q.LoadFormData()
                    frmForm24Q.BringToFront()
                End If
            End If
        Else
            ' With security off, or for an administrator, no permission lookup is made and the
            ' form opens with full access, using the same year and flag choice as above.
            If cboFY.Text >= "2018-2019" Then
                'Form Show and set parameters
                frmForm24QFY201819New.blnDirectLoad = True
                frmForm24QFY201819New.MdiParent = Me.MdiParent
                frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24QFY201819New.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm24QFY201819New.Show()
                frmForm24QFY201819New.blnDirectLoad = True
                frmForm24QFY201819New.cboQuarter.Text = "Q2"
                frmForm24QFY201819New.cboReturnType.Text = "Original"
                frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                frmForm24QFY201819New.blnDirectLoad = False
                frmForm24QFY201819New.LoadFormData()
                frmForm24QFY201819New.BringToFront()
            ElseIf blnForm24QSalAddColumnNotApplicable = True Then
                'Form Show and set parameters
                frmForm24QNew.blnDirectLoad = True
                frmForm24QNew.MdiParent = Me.MdiParent
                frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24QNew.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm24QNew.Show()
                frmForm24QNew.blnDirectLoad = True
                frmForm24QNew.cboQuarter.Text = "Q2"
                frmForm24QNew.cboReturnType.Text = "Original"
                frmForm24QNew.cboPANList.SelectedIndex = 0
                frmForm24QNew.blnDirectLoad = False
                frmForm24QNew.LoadFormData()
                frmForm24QNew.BringToFront()
            Else
                'Form Show and set parameters
                frmForm24Q.blnDirectLoad = True
                frmForm24Q.MdiParent = Me.MdiParent
                frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24Q.lblOldAssesseeNo.Text = Me.lblOldAssesseeNo.Text
                frmForm24Q.Show()
                frmForm24Q.blnDirectLoad = True
                frmForm24Q.cboQuarter.Text = "Q2"
                frmForm24Q.cboReturnType.Text = "Original"
                frmForm24Q.cboPANList.SelectedIndex = 0
                frmForm24Q.blnDirectLoad = False
                frmForm24Q.LoadFormData()
                ' The handler ends with the chosen form in front. Nothing is reported back to the
                ' index form, so any later state comes from the opened form itself.
                frmForm24Q.BringToFront()
            End If
        End If

    End Sub

End Class
