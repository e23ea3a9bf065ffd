' Opens a 24Q editing form for the current assessee, preset to quarter Q4 and return type Revised,
' when the lbl24Q4R label is clicked. The form class depends on two inputs: frmForm24QFY201819New
' when the cboFY text sorts at or after "2018-2019", otherwise frmForm24QNew or frmForm24Q
' depending on blnForm24QSalAddColumnNotApplicable. When password security is on for a non-Admin
' user, GetModulePermission("24Q") decides whether the form opens normally, opens locked
' read-only, or does not open. Each opening sets blnDirectLoad, attaches the form, shows it,
' presets the combos, clears the flag, then calls LoadFormData.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Mshtml
Imports SHDocVw
Imports Newtonsoft.Json
Imports RestSharp
Imports System.Xml.Serialization


Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only from the Click event of lbl24Q4R, and sender and e are not used. Each target form
    ''' is reached through its VB default instance. If that form is already open, it is reused and
    ''' filled again. If it was closed, a new instance is created on first access.
    ''' </summary>
    Private Sub lbl24Q4R_Click(sender As Object, e As EventArgs) Handles lbl24Q4R.Click
        ' The permission lookup runs only when password security is enabled and the access level
        ' is any text other than "Admin". In every other case, control goes to the final Else
        ' branch, which opens the form with full access and makes no lookup.
        If (blnEnablePasswordSecurity = True And strAccessLevel <> "Admin") Then
            ' GetModulePermission is called once, and its string result is matched against "Yes",
            ' "No", the empty string and "Read Only". Any text that matches none of these falls to
            ' Case Else.
            Select Case GetModulePermission("24Q")
                Case "Yes"
                    ' This is a string comparison, not a numeric one. Because the text has the
                    ' form YYYY-YYYY, characters are compared left to right. So "2019-2020"
                    ' passes, because its fourth character 9 is above 8, and "2017-2018" fails,
                    ' because 7 is below 8. An empty selection sorts below "2018-2019" and goes to
                    ' the older forms.
                    If cboFY.Text >= "2018-2019" Then
                        ' blnDirectLoad stays True across Show and the three combo presets, and is
                        ' False only when LoadFormData runs. Keep this order if steps are added,
                        ' since the target form sees the flag's value at each of these points.
                        frmForm24QFY201819New.blnDirectLoad = True
                        ' The new form shares this form's MDI container. If this form has no
                        ' MdiParent, the value is Nothing and the 24Q form opens as a top-level
                        ' window.
                        frmForm24QFY201819New.MdiParent = Me.MdiParent
                        ' Passes the assessee key. Option Strict Off allows an implicit conversion
                        ' to text here if lnAssesseeNo is not a String.
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        ' The old assessee number is copied from this form's label of the same
                        ' name, so the target receives both the current and the old number.
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        ' Show raises the form's Load event on first display, and that event runs
                        ' before the presets below are applied.
                        frmForm24QFY201819New.Show()
                        ' The flag is set again after Show, so it is True for the combo
                        ' assignments whatever the Load event left it at.
                        frmForm24QFY201819New.blnDirectLoad = True
                        ' The quarter and return type are fixed here as Q4 and Revised, whatever
                        ' the user selected on this form. These presets are what make this label
                        ' open the fourth-quarter revised return.
                        frmForm24QFY201819New.cboQuarter.Text = "Q4"
                        frmForm24QFY201819New.cboReturnType.Text = "Revised"
                        ' Selects the first PAN entry. Setting SelectedIndex to 0 throws
                        ' ArgumentOutOfRangeException if the list is empty at this point.
                        frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                        frmForm24QFY201819New.blnDirectLoad = False
                        ' Data is loaded with the flag cleared and only after all presets are in
                        ' place, so it works from Q4, Revised and the first PAN.
                        frmForm24QFY201819New.LoadFormData()
                        ' Raises the window above the other MDI children, which matters when the
                        ' default instance was already open behind them.
                        frmForm24QFY201819New.BringToFront()
                    Else
                        ' For years before 2018-2019, this flag chooses the form: frmForm24QNew
                        ' when True and frmForm24Q when False. Both are driven by the same step
                        ' sequence as above.
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.MdiParent = Me.MdiParent
                            frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QNew.Show()
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.cboQuarter.Text = "Q4"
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
                            frmForm24Q.cboQuarter.Text = "Q4"
                            frmForm24Q.cboReturnType.Text = "Revised"
                            frmForm24Q.cboPANList.SelectedIndex = 0
                            frmForm24Q.blnDirectLoad = False
                            frmForm24Q.LoadFormData()
                            frmForm24Q.BringToFront()
                        End If
                    End If
                ' Both "No" and an empty result deny access, so nothing is opened and only the
                ' message is shown.
                Case "No", ""
                    MsgBox("You don't have permission for Form 24Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    ' Nothing follows the Select block, so leaving the Select would end the
                    ' handler just as Exit Sub does.
                    Exit Sub
                ' Opens the same form class as Case "Yes" and then locks it. In this branch the
                ' PAN index is set before the return type, the reverse of the other branches. Keep
                ' this in mind if the target form reacts to either change.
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
                        frmForm24QFY201819New.cboReturnType.Text = "Revised"
                        frmForm24QFY201819New.blnDirectLoad = False
                        frmForm24QFY201819New.LoadFormData()
                        frmForm24QFY201819New.BringToFront()
                        ' The buttons are disabled only after LoadFormData and BringToFront, so
                        ' these are the last settings this handler applies. Any button not named
                        ' in this list keeps whatever state the target form gave it. A button that
                        ' must stay off in read-only mode therefore has to be added to each of the
                        ' three lists in this case.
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
                        ' ReadOnly operation mode on the challan, TDS and salary sheets stops cell
                        ' editing while the grids stay visible.
                        frmForm24QFY201819New.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        frmForm24QFY201819New.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        frmForm24QFY201819New.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                        ' Removes the right-click menus of the three grids, so no menu commands
                        ' remain reachable there while the buttons are off.
                        frmForm24QFY201819New.sprChallan.ContextMenu = Nothing
                        frmForm24QFY201819New.sprTDS.ContextMenu = Nothing
                        frmForm24QFY201819New.sprSalary.ContextMenu = Nothing
                    Else
                        ' Same lock-down as above, applied to frmForm24QNew when the year is
                        ' earlier and the flag is True.
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.MdiParent = Me.MdiParent
                            frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24QNew.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24QNew.Show()
                            frmForm24QNew.blnDirectLoad = True
                            frmForm24QNew.cboQuarter.Text = "Q4"
                            frmForm24QNew.cboPANList.SelectedIndex = 0
                            frmForm24QNew.cboReturnType.Text = "Revised"
                            frmForm24QNew.blnDirectLoad = False
                            frmForm24QNew.LoadFormData()
                            frmForm24QNew.BringToFront()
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
                            frmForm24QNew.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24QNew.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24QNew.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24QNew.sprChallan.ContextMenu = Nothing
                            frmForm24QNew.sprTDS.ContextMenu = Nothing
                            frmForm24QNew.sprSalary.ContextMenu = Nothing
                        Else
                            ' Same lock-down applied to frmForm24Q, the remaining case of an
                            ' earlier year with the flag False.
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.MdiParent = Me.MdiParent
                            frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                            frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            frmForm24Q.Show()
                            frmForm24Q.blnDirectLoad = True
                            frmForm24Q.cboQuarter.Text = "Q4"
                            frmForm24Q.cboPANList.SelectedIndex = 0
                            frmForm24Q.cboReturnType.Text = "Revised"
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
                            frmForm24Q.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24Q.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24Q.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            frmForm24Q.sprChallan.ContextMenu = Nothing
                            frmForm24Q.sprTDS.ContextMenu = Nothing
                            frmForm24Q.sprSalary.ContextMenu = Nothing
                        End If
                    End If
                ' Any other permission string opens the form with full access, exactly as Case
                ' "Yes" does. For example, "ReadOnly" without the space lands here and is not
                ' locked.
                Case Else
                    ' Same three-way choice of form class as under Case "Yes", with no buttons or
                    ' grids locked afterwards.
                    If cboFY.Text >= "2018-2019" Then
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.MdiParent = Me.MdiParent
                        frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                        frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        frmForm24QFY201819New.Show()
                        frmForm24QFY201819New.blnDirectLoad = True
                        frmForm24QFY201819New.cboQuarter.Text = "Q4"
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
                            frmForm24QNew.cboQuarter.Text = "Q4"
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
                            frmForm24Q.cboQuarter.Text = "Q4"
                            frmForm24Q.cboReturnType.Text = "Revised"
                            frmForm24Q.cboPANList.SelectedIndex = 0
                            frmForm24Q.blnDirectLoad = False
                            frmForm24Q.LoadFormData()
                            frmForm24Q.BringToFront()
                        End If
                    End If
            End Select
        Else
            ' Reached when password security is off or the user is Admin. No permission lookup is
            ' made, and the form opens with full access, with the class chosen by year and flag as
            ' in the other branches.
            If cboFY.Text >= "2018-2019" Then
                frmForm24QFY201819New.blnDirectLoad = True
                frmForm24QFY201819New.MdiParent = Me.MdiParent
                frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24QFY201819New.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frmForm24QFY201819New.Show()
                frmForm24QFY201819New.blnDirectLoad = True
                frmForm24QFY201819New.cboQuarter.Text = "Q4"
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
                    frmForm24QNew.cboQuarter.Text = "Q4"
                    frmForm24QNew.cboReturnType.Text = "Revised"
                    frmForm24QNew.cboPANList.SelectedIndex = 0
                    frmForm24QNew.blnDirectLoad = False
                    frmForm24QNew.LoadFormData()
                    frmForm24QNew.BringToFront()
                Else
                    ' Final fallback when the year is earlier and the flag is False: frmForm24Q
                    ' gets the same open-and-preset sequence.
                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.MdiParent = Me.MdiParent
                    frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24Q.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmForm24Q.Show()
                    frmForm24Q.blnDirectLoad = True
                    frmForm24Q.cboQuarter.Text = "Q4"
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
