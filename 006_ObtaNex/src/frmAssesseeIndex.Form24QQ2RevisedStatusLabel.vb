' Handles a click on the Q2 revised-return label by opening one of three Form 24Q entry forms for
' the current assessee, preset to quarter Q2, return type Revised and the first PAN. The selected
' financial-year text picks the form. For years before 2018-2019, the
' blnForm24QSalAddColumnNotApplicable flag also takes part in the choice. When password security
' is on and the user is not Admin, the 24Q module permission decides whether the form opens
' normally, is refused with a message, or opens with its action buttons disabled and its grids
' read-only. Each path that opens a form makes the same calls on it in the same order: raise
' blnDirectLoad, attach it to this form's MDI parent, pass the assessee numbers, Show it, set the
' combos, lower blnDirectLoad, then call LoadFormData and BringToFront.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports Microsoft.VisualBasic.ControlChars
Imports System.IO.Compression
Partial Public Class frmAssesseeIndex
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The target forms are referenced by class name, so VB's default form instances are used. A
    ''' second click reuses an open instance: it is shown again, re-preset to Q2 Revised, reloaded
    ''' through LoadFormData, and brought to the front.
    ''' </summary>
    Private Sub lbl24Q2R_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lbl24Q2R.Click
        ' A permission lookup is made only when security is enabled and the access level is
        ' anything other than the exact string "Admin". Admin users and runs with security off
        ' fall through to the final Else, which opens the form with no restrictions. Because And
        ' does not short-circuit, both conditions are always evaluated.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strLevel As String = ""
            ' The returned string is matched literally below. Only "Yes", "No", "", and "Read
            ' Only" have their own cases, and any other value reaches Case Else.
            strLevel = GetModulePermission("24Q")
            Select Case strLevel
                ' Full access builds the same form, in the same order, as the unrestricted path at
                ' the end of the handler.
                Case "Yes"
                    ' This is a string comparison, not a numeric one. It works because years in
                    ' the form "YYYY-YYYY" have fixed width and sort by their leading year. For
                    ' example, "2019-2020" >= "2018-2019" selects the newer form. With
                    ' "2017-2018", the fourth character '7' is below '8', so one of the older
                    ' forms is used. An empty FY text also sorts below and goes to the older
                    ' forms.
                    If cboFY.Text >= "2018-2019" Then
                        ' This form serves financial years 2018-2019 onward. The earlier years are
                        ' split between two forms by the salary-column flag further down.
                        With frmForm24QFY201819New
                            ' The flag is raised before anything else on the target form is
                            ' touched. It stays up through attachment, the label assignments,
                            ' Show, and the combo presets.
                            .blnDirectLoad = True
                            ' The MDI parent is set before Show, so the form opens as a child
                            ' window inside the same container as this index form, not as a
                            ' separate top-level window.
                            .MdiParent = Me.MdiParent
                            ' The assessee number is handed over as label text. The target form
                            ' reads it from there, so this must happen before LoadFormData.
                            .lblAssesseeNo.Text = CStr(lnAssesseeNo)
                            .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            .Show()
                            ' The flag is set again after Show. That way it is True while the
                            ' combos below are assigned, even if showing the form changed it.
                            .blnDirectLoad = True
                            .cboQuarter.Text = "Q2"
                            .cboReturnType.Text = "Revised"
                            ' Index 0 selects the first entry of the PAN list. This requires the
                            ' list to hold at least one item, because setting index 0 on an empty
                            ' list throws.
                            .cboPANList.SelectedIndex = 0
                            ' The flag is lowered only after all three combos are preset. Loading
                            ' is then started explicitly by the next call, not as a side effect of
                            ' the assignments above.
                            .blnDirectLoad = False
                            ' This loads the data with the quarter, return type and PAN selection
                            ' just set, and the assessee number passed in the labels.
                            .LoadFormData()
                            ' BringToFront matters mainly when the default instance was already
                            ' open behind other MDI children.
                            .BringToFront()
                        End With
                    Else
                        ' Years before 2018-2019 use frmForm24QNew when this flag is True, and
                        ' frmForm24Q otherwise. The same two-way choice is repeated in the
                        ' read-only, Case Else and unrestricted branches, so a change to it must
                        ' be made in all four places.
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            With frmForm24QNew
                                .blnDirectLoad = True
                                .MdiParent = Me.MdiParent
                                .lblAssesseeNo.Text = CStr(lnAssesseeNo)
                                .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                                .Show()
                                .blnDirectLoad = True
                                .cboQuarter.Text = "Q2"
                                .cboReturnType.Text = "Revised"
                                .cboPANList.SelectedIndex = 0
                                .blnDirectLoad = False
                                .LoadFormData()
                                .BringToFront()
                            End With
                        Else
                            ' The older form receives exactly the same presets and call order as
                            ' the other two forms, so the three forms expose the same members used
                            ' here.
                            With frmForm24Q
                                .blnDirectLoad = True
                                .MdiParent = Me.MdiParent
                                .lblAssesseeNo.Text = CStr(lnAssesseeNo)
                                .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                                .Show()
                                .blnDirectLoad = True
                                .cboQuarter.Text = "Q2"
                                .cboReturnType.Text = "Revised"
                                .cboPANList.SelectedIndex = 0
                                .blnDirectLoad = False
                                .LoadFormData()
                                .BringToFront()
                            End With
                        End If
                    End If
                ' An empty permission string is treated the same as an explicit "No". Exit Sub
                ' leaves before any form is created or shown.
                Case "No", ""
                    ' The message is the only feedback on refusal, and no form state is changed.
                    MsgBox("You don't have permission for Form 24Q. Contact your Admin User of e-TDS Software", vbInformation)
                    Exit Sub
                ' Read-only users still get the full load. The restrictions are applied only after
                ' LoadFormData and BringToFront, so they are the last state this handler sets on
                ' the form.
                Case "Read Only"
                    'Disable all the controls
                    If cboFY.Text >= "2018-2019" Then
                        ' The presets and load sequence are identical to the "Yes" case. Only the
                        ' block of restrictions that follows is added.
                        With frmForm24QFY201819New
                            .blnDirectLoad = True
                            .MdiParent = Me.MdiParent
                            .lblAssesseeNo.Text = CStr(lnAssesseeNo)
                            .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            .Show()
                            .blnDirectLoad = True
                            .cboQuarter.Text = "Q2"
                            .cboReturnType.Text = "Revised"
                            .cboPANList.SelectedIndex = 0
                            .blnDirectLoad = False
                            .LoadFormData()
                            .BringToFront()
                            ' Every action button that can calculate, import, export, download,
                            ' validate, verify, preview or print is disabled. A new button added
                            ' to these forms stays enabled for read-only users unless it is added
                            ' to each of the four matching lists in this handler.
                            .btnAutoCalculateTax.Enabled = False
                            .btnCalculateInterest.Enabled = False
                            .btnCalculateInterest2.Enabled = False
                            .btnCopyAddress.Enabled = False
                            .btnDeducteeMaster.Enabled = False
                            .btnDownloadChallan.Enabled = False
                            .btnDownloadChallanIE.Enabled = False
                            .btnDownloadConsolidateFile.Enabled = False
                            .btnDummyEntry.Enabled = False
                            .btnETDS.Enabled = False
                            .btnExportChallanExcel.Enabled = False
                            .btnExportInterest.Enabled = False
                            .btnExportSal.Enabled = False
                            .btnExportTDSExcel.Enabled = False
                            .btnFillFromChallan.Enabled = False
                            .btnFillFromMaster.Enabled = False
                            .btnForm27A.Enabled = False
                            .btnImportChallanExcel.Enabled = False
                            .btnImportSal.Enabled = False
                            .btnImportTDSExcel.Enabled = False
                            .btnImportTextFile.Enabled = False
                            .btnPreview.Enabled = False
                            .btnPreviewPrintChallan.Enabled = False
                            .btnPreviewPrintInterest.Enabled = False
                            .btnPreviewSalary.Enabled = False
                            .btnPreviewTDS.Enabled = False
                            .btnPrint.Enabled = False
                            .btnRemoveSalSplChar.Enabled = False
                            .btnTDSRemoveSplChar.Enabled = False
                            .btnValidateData.Enabled = False
                            .btnVerifyChallan.Enabled = False
                            .btnVerifyPAN.Enabled = False
                            ' Setting each sheet's operation mode to ReadOnly stops cell editing
                            ' in the challan, TDS and salary grids. The sheets are still loaded
                            ' and visible.
                            .sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            .sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            .sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            ' The cast assigns through the base WinForms Control.ContextMenu
                            ' property. Clearing it removes the right-click menu from each of the
                            ' three grids.
                            DirectCast(.sprChallan, System.Windows.Forms.Control).ContextMenu = Nothing
                            DirectCast(.sprTDS, System.Windows.Forms.Control).ContextMenu = Nothing
                            DirectCast(.sprSalary, System.Windows.Forms.Control).ContextMenu = Nothing
                        End With
                    ElseIf cboFY.Text >= "2018-2019" Then
                        With frmForm24QFY201819New
                            .blnDirectLoad = True
                            .MdiParent = Me.MdiParent
                            .lblAssesseeNo.Text = CStr(lnAssesseeNo)
                            .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            .Show()
                            .blnDirectLoad = True
                            .cboQuarter.Text = "Q2"
                            .cboReturnType.Text = "Revised"
                            .cboPANList.SelectedIndex = 0
                            .blnDirectLoad = False
                            .LoadFormData()
                            .BringToFront()
                            .btnAutoCalculateTax.Enabled = False
                            .btnCalculateInterest.Enabled = False
                            .btnCalculateInterest2.Enabled = False
                            .btnCopyAddress.Enabled = False
                            .btnDeducteeMaster.Enabled = False
                            .btnDownloadChallan.Enabled = False
                            .btnDownloadChallanIE.Enabled = False
                            .btnDownloadConsolidateFile.Enabled = False
                            .btnDummyEntry.Enabled = False
                            .btnETDS.Enabled = False
                            .btnExportChallanExcel.Enabled = False
                            .btnExportInterest.Enabled = False
                            .btnExportSal.Enabled = False
                            .btnExportTDSExcel.Enabled = False
                            .btnFillFromChallan.Enabled = False
                            .btnFillFromMaster.Enabled = False
                            .btnForm27A.Enabled = False
                            .btnImportChallanExcel.Enabled = False
                            .btnImportSal.Enabled = False
                            .btnImportTDSExcel.Enabled = False
                            .btnImportTextFile.Enabled = False
                            .btnPreview.Enabled = False
                            .btnPreviewPrintChallan.Enabled = False
                            .btnPreviewPrintInterest.Enabled = False
                            .btnPreviewSalary.Enabled = False
                            .btnPreviewTDS.Enabled = False
                            .btnPrint.Enabled = False
                            .btnRemoveSalSplChar.Enabled = False
                            .btnTDSRemoveSplChar.Enabled = False
                            .btnValidateData.Enabled = False
                            .btnVerifyChallan.Enabled = False
                            .btnVerifyPAN.Enabled = False
                            .sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            .sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            .sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                            DirectCast(.sprChallan, System.Windows.Forms.Control).ContextMenu = Nothing
                            DirectCast(.sprTDS, System.Windows.Forms.Control).ContextMenu = Nothing
                            DirectCast(.sprSalary, System.Windows.Forms.Control).ContextMenu = Nothing
                        End With
                    Else
                        ' For years before 2018-2019, the read-only restrictions are applied to
                        ' whichever of the two older forms the salary-column flag selects. Both
                        ' forms expose the same button and grid members.
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            With frmForm24QNew
                                .blnDirectLoad = True
                                .MdiParent = Me.MdiParent
                                .lblAssesseeNo.Text = CStr(lnAssesseeNo)
                                .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                                .Show()
                                .blnDirectLoad = True
                                .cboQuarter.Text = "Q2"
                                .cboReturnType.Text = "Revised"
                                .cboPANList.SelectedIndex = 0
                                .blnDirectLoad = False
                                .LoadFormData()
                                .BringToFront()
                                .btnAutoCalculateTax.Enabled = False
                                .btnCalculateInterest.Enabled = False
                                .btnCalculateInterest2.Enabled = False
                                .btnCopyAddress.Enabled = False
                                .btnDeducteeMaster.Enabled = False
                                .btnDownloadChallan.Enabled = False
                                .btnDownloadChallanIE.Enabled = False
                                .btnDownloadConsolidateFile.Enabled = False
                                .btnDummyEntry.Enabled = False
                                .btnETDS.Enabled = False
                                .btnExportChallanExcel.Enabled = False
                                .btnExportInterest.Enabled = False
                                .btnExportSal.Enabled = False
                                .btnExportTDSExcel.Enabled = False
                                .btnFillFromChallan.Enabled = False
                                .btnFillFromMaster.Enabled = False
                                .btnForm27A.Enabled = False
                                .btnImportChallanExcel.Enabled = False
                                .btnImportSal.Enabled = False
                                .btnImportTDSExcel.Enabled = False
                                .btnImportTextFile.Enabled = False
                                .btnPreview.Enabled = False
                                .btnPreviewPrintChallan.Enabled = False
                                .btnPreviewPrintInterest.Enabled = False
                                .btnPreviewSalary.Enabled = False
                                .btnPreviewTDS.Enabled = False
                                .btnPrint.Enabled = False
                                .btnRemoveSalSplChar.Enabled = False
                                .btnTDSRemoveSplChar.Enabled = False
                                .btnValidateData.Enabled = False
                                .btnVerifyChallan.Enabled = False
                                .btnVerifyPAN.Enabled = False
                                .sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                                .sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                                .sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                                DirectCast(.sprChallan, System.Windows.Forms.Control).ContextMenu = Nothing
                                DirectCast(.sprTDS, System.Windows.Forms.Control).ContextMenu = Nothing
                                DirectCast(.sprSalary, System.Windows.Forms.Control).ContextMenu = Nothing
                            End With
                        Else
                            ' The list of disabled buttons and read-only grids here matches the
                            ' one for frmForm24QNew and the 2018-2019 form, so all three forms end
                            ' up equally restricted.
                            With frmForm24Q
                                .blnDirectLoad = True
                                .MdiParent = Me.MdiParent
                                .lblAssesseeNo.Text = CStr(lnAssesseeNo)
                                .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                                .Show()
                                .blnDirectLoad = True
                                .cboQuarter.Text = "Q2"
                                .cboReturnType.Text = "Revised"
                                .cboPANList.SelectedIndex = 0
                                .blnDirectLoad = False
                                .LoadFormData()
                                .BringToFront()
                                ' The restrictions come after LoadFormData, so they override any
                                ' enabling that the load itself performs.
                                .btnAutoCalculateTax.Enabled = False
                                .btnCalculateInterest.Enabled = False
                                .btnCalculateInterest2.Enabled = False
                                .btnCopyAddress.Enabled = False
                                .btnDeducteeMaster.Enabled = False
                                .btnDownloadChallan.Enabled = False
                                .btnDownloadChallanIE.Enabled = False
                                .btnDownloadConsolidateFile.Enabled = False
                                .btnDummyEntry.Enabled = False
                                .btnETDS.Enabled = False
                                .btnExportChallanExcel.Enabled = False
                                .btnExportInterest.Enabled = False
                                .btnExportSal.Enabled = False
                                .btnExportTDSExcel.Enabled = False
                                .btnFillFromChallan.Enabled = False
                                .btnFillFromMaster.Enabled = False
                                .btnForm27A.Enabled = False
                                .btnImportChallanExcel.Enabled = False
                                .btnImportSal.Enabled = False
                                .btnImportTDSExcel.Enabled = False
                                .btnImportTextFile.Enabled = False
                                .btnPreview.Enabled = False
                                .btnPreviewPrintChallan.Enabled = False
                                .btnPreviewPrintInterest.Enabled = False
                                .btnPreviewSalary.Enabled = False
                                .btnPreviewTDS.Enabled = False
                                .btnPrint.Enabled = False
                                .btnRemoveSalSplChar.Enabled = False
                                .btnTDSRemoveSplChar.Enabled = False
                                .btnValidateData.Enabled = False
                                .btnVerifyChallan.Enabled = False
                                .btnVerifyPAN.Enabled = False
                                ' The grids are switched to read-only only after LoadFormData has
                                ' filled them.
                                .sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                                .sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                                .sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                                DirectCast(.sprChallan, System.Windows.Forms.Control).ContextMenu = Nothing
                                DirectCast(.sprTDS, System.Windows.Forms.Control).ContextMenu = Nothing
                                DirectCast(.sprSalary, System.Windows.Forms.Control).ContextMenu = Nothing
                            End With
                        End If
                    End If
                ' Any permission string not matched above, such as a differently spelled or
                ' differently cased value, opens the form with full access, just like "Yes".
                Case Else
                    ' The same financial-year threshold as in the other branches picks the newer
                    ' form.
                    If cboFY.Text >= "2018-2019" Then
                        With frmForm24QFY201819New
                            .blnDirectLoad = True
                            .MdiParent = Me.MdiParent
                            .lblAssesseeNo.Text = CStr(lnAssesseeNo)
                            .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                            .Show()
                        End With
                        ' Splitting the calls into two With blocks on the same default instance
                        ' does not change the order of calls. The flag is still re-raised after
                        ' Show and lowered before LoadFormData.
                        With frmForm24QFY201819New
                            .blnDirectLoad = True
                            .cboQuarter.Text = "Q2"
                            .cboReturnType.Text = "Revised"
                            .cboPANList.SelectedIndex = 0
                            .blnDirectLoad = False
                            .LoadFormData()
                            .BringToFront()
                        End With
                    Else
                        ' The flag picks between the two pre-2018-2019 forms, as in the other
                        ' cases.
                        If blnForm24QSalAddColumnNotApplicable = True Then
                            With frmForm24QNew
                                .blnDirectLoad = True
                                .MdiParent = Me.MdiParent
                                .lblAssesseeNo.Text = CStr(lnAssesseeNo)
                                .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                                .Show()
                                .blnDirectLoad = True
                                .cboQuarter.Text = "Q2"
                                .cboReturnType.Text = "Revised"
                                .cboPANList.SelectedIndex = 0
                                .blnDirectLoad = False
                                .LoadFormData()
                                .BringToFront()
                            End With
                        Else
                            ' This is the fallback form for earlier years when the flag is False.
                            With frmForm24Q
                                .blnDirectLoad = True
                                .MdiParent = Me.MdiParent
                                .lblAssesseeNo.Text = CStr(lnAssesseeNo)
                                .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                                .Show()
                                .blnDirectLoad = True
                                .cboQuarter.Text = "Q2"
                                .cboReturnType.Text = "Revised"
                                .cboPANList.SelectedIndex = 0
                                .blnDirectLoad = False
                                .LoadFormData()
                                .BringToFront()
                            End With
                        End If
                    End If
            End Select
        Else
            ' This path is taken when security is off or the user is Admin. No permission is
            ' looked up and no controls are restricted.
            If cboFY.Text >= "2018-2019" Then
                With frmForm24QFY201819New
                    .blnDirectLoad = True
                    .MdiParent = Me.MdiParent
                    .lblAssesseeNo.Text = CStr(lnAssesseeNo)
                    .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    .Show()
                    .blnDirectLoad = True
                    .cboQuarter.Text = "Q2"
                    .cboReturnType.Text = "Revised"
                    .cboPANList.SelectedIndex = 0
                    .blnDirectLoad = False
                    .LoadFormData()
                    .BringToFront()
                End With
            Else
                ' The same flag-based choice between the two older forms applies to unrestricted
                ' users.
                If blnForm24QSalAddColumnNotApplicable = True Then
                    With frmForm24QNew
                        .blnDirectLoad = True
                        .MdiParent = Me.MdiParent
                        .lblAssesseeNo.Text = CStr(lnAssesseeNo)
                        .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        .Show()
                        .blnDirectLoad = True
                        .cboQuarter.Text = "Q2"
                        .cboReturnType.Text = "Revised"
                        .cboPANList.SelectedIndex = 0
                        .blnDirectLoad = False
                        .LoadFormData()
                        .BringToFront()
                    End With
                Else
                    ' Unrestricted users of the oldest form get the same Q2 Revised presets and
                    ' load order as every other path.
                    With frmForm24Q
                        .blnDirectLoad = True
                        .MdiParent = Me.MdiParent
                        .lblAssesseeNo.Text = CStr(lnAssesseeNo)
                        .lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                        .Show()
                        .blnDirectLoad = True
                        .cboQuarter.Text = "Q2"
                        .cboReturnType.Text = "Revised"
                        .cboPANList.SelectedIndex = 0
                        .blnDirectLoad = False
                        .LoadFormData()
                        .BringToFront()
                    End With
                End If
            End If
        End If
    End Sub

End Class
