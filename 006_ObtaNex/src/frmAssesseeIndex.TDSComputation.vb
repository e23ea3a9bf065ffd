' Opens one of four tax computation windows for the assessee shown in this form, and switches
' which of two group boxes sits on top. The button handler picks the window from the first option
' button that is both checked and enabled. When password security is on and the access level is
' not Admin, it looks up a permission string for that module. That string decides whether the
' window opens normally, opens with its buttons, grids and grid context menus locked, or is
' refused with a message. Every opened window joins this form's MDI parent and receives the
' assessee number and old assessee number through its labels before it is shown. The four branches
' follow one pattern and differ only in the window, the module name and the set of controls
' locked.
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The options are tested in a fixed order: non-salary, salary, TCS, then non-residence, and
    ''' only the first that is both checked and enabled is acted on. A checked but disabled option
    ''' is passed over, and if no option qualifies the click does nothing.
    ''' </summary>
    Private Sub btnTDSComputation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTDSComputation.Click
        If optNonSal.Checked = True And optNonSal.Enabled = True Then
            ' Permission is looked up only when both conditions hold. With security off, or for
            ' the Admin access level, the outer Else opens the window with full access and makes
            ' no lookup.
            If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
                Dim lstrGetPermission As String
                lstrGetPermission = ""
                ' Each branch passes its own module name, so access is decided per computation
                ' type and a user can hold different rights for each. The result is compared
                ' against exactly four values: "Yes", "No", "Read Only" and an empty string.
                lstrGetPermission = GetModulePermission("Non-Salary Computation")
                If lstrGetPermission = "Yes" Then
                    ' Assigning this form's own MdiParent makes the computation window a sibling
                    ' child in the same MDI container, not a child of this form.
                    frmNonSalaryTDS.MdiParent = Me.MdiParent
                    ' The assessee numbers travel as label text and are set before Show, so they
                    ' are already in place when the window's Load event runs on its first display.
                    frmNonSalaryTDS.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                    frmNonSalaryTDS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmNonSalaryTDS.Show()
                    frmNonSalaryTDS.BringToFront()
                ElseIf lstrGetPermission = "No" OrElse lstrGetPermission = "" Then
                    ' Reached for "No" or an empty result, so a missing permission is treated as a
                    ' refusal and no window is opened or changed.
                    MsgBox("You don't have permission for Non-Salary Computation. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                ElseIf lstrGetPermission = "Read Only" Then
                    ' Read-only access opens the window exactly as full access does, then locks it
                    ' in the lines that follow.
                    frmNonSalaryTDS.MdiParent = Me.MdiParent
                    frmNonSalaryTDS.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                    frmNonSalaryTDS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmNonSalaryTDS.Show()
                    frmNonSalaryTDS.BringToFront()
                    ' Locking runs after Show, so these Enabled settings are applied after the
                    ' window's Load handler has run on first display. Every button that saves,
                    ' imports, verifies, downloads or reports is switched off here, along with the
                    ' twelve function-key buttons.
                    frmNonSalaryTDS.btnAddToMaster.Enabled = False
                    frmNonSalaryTDS.btnDownloadChallan.Enabled = False
                    frmNonSalaryTDS.btnF1.Enabled = False
                    frmNonSalaryTDS.btnF10.Enabled = False
                    frmNonSalaryTDS.btnF11.Enabled = False
                    frmNonSalaryTDS.btnF12.Enabled = False
                    frmNonSalaryTDS.btnF2.Enabled = False
                    frmNonSalaryTDS.btnF3.Enabled = False
                    frmNonSalaryTDS.btnF4.Enabled = False
                    frmNonSalaryTDS.btnF5.Enabled = False
                    frmNonSalaryTDS.btnF6.Enabled = False
                    frmNonSalaryTDS.btnF7.Enabled = False
                    frmNonSalaryTDS.btnF8.Enabled = False
                    frmNonSalaryTDS.btnF9.Enabled = False
                    frmNonSalaryTDS.btnImportExcel.Enabled = False
                    frmNonSalaryTDS.btnImportTextFile.Enabled = False
                    frmNonSalaryTDS.btnOk.Enabled = False
                    frmNonSalaryTDS.btnOkDeductor.Enabled = False
                    frmNonSalaryTDS.btnReports.Enabled = False
                    frmNonSalaryTDS.btnSave.Enabled = False
                    frmNonSalaryTDS.btnSaveDeductee.Enabled = False
                    frmNonSalaryTDS.btnVerifyChallan.Enabled = False
                    ' Setting each sheet's OperationMode to ReadOnly stops cell editing in the
                    ' grids, which disabling the buttons alone would not prevent.
                    frmNonSalaryTDS.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmNonSalaryTDS.sprEntry_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmNonSalaryTDS.sprImport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmNonSalaryTDS.sprTransDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    ' From here until the procedure exits, any runtime error is skipped and the
                    ' next line runs. Only the four context-menu lines fall under it, so an error
                    ' in the button or sheet lines above still propagates.
                    On Error Resume Next
                    ' Clearing ContextMenu removes each grid's right-click menu, so no action
                    ' offered only through those menus stays reachable in read-only mode.
                    frmNonSalaryTDS.sprChallan.ContextMenu = Nothing
                    frmNonSalaryTDS.sprEntry.ContextMenu = Nothing
                    frmNonSalaryTDS.sprImport.ContextMenu = Nothing
                    frmNonSalaryTDS.sprTransDetails.ContextMenu = Nothing
                Else
                    ' Any permission value other than the four handled above opens the window
                    ' exactly as "Yes" does, with nothing locked.
                    frmNonSalaryTDS.MdiParent = Me.MdiParent
                    frmNonSalaryTDS.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                    frmNonSalaryTDS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmNonSalaryTDS.Show()
                    frmNonSalaryTDS.BringToFront()
                End If
            Else
                ' This is the same opening sequence as the "Yes" case. A change to these lines
                ' needs the matching change in the other opening blocks of this branch and of the
                ' other three options.
                frmNonSalaryTDS.MdiParent = Me.MdiParent
                frmNonSalaryTDS.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                frmNonSalaryTDS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frmNonSalaryTDS.Show()
                frmNonSalaryTDS.BringToFront()
            End If
        ElseIf optSal.Checked = True And optSal.Enabled = True Then
            ' The salary branch repeats the non-salary pattern, using the "Salary Computation"
            ' module name and frmSalaryTDSComputation.
            If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
                Dim lstrGetPermission As String
                lstrGetPermission = ""
                lstrGetPermission = GetModulePermission("Salary Computation")
                If lstrGetPermission = "Yes" Then
                    frmSalaryTDSComputation.MdiParent = Me.MdiParent
                    frmSalaryTDSComputation.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                    frmSalaryTDSComputation.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmSalaryTDSComputation.Show()
                    frmSalaryTDSComputation.BringToFront()
                ElseIf lstrGetPermission = "No" OrElse lstrGetPermission = "" Then
                    MsgBox("You don't have permission for Salary Computation. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                ElseIf lstrGetPermission = "Read Only" Then
                    frmSalaryTDSComputation.MdiParent = Me.MdiParent
                    frmSalaryTDSComputation.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                    frmSalaryTDSComputation.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmSalaryTDSComputation.Show()
                    frmSalaryTDSComputation.BringToFront()
                    ' The salary window's locked set differs from the non-salary one. It has no
                    ' btnAddToMaster, btnImportExcel, btnOk or import grid, and it adds
                    ' btnSalaryAnnexure.
                    frmSalaryTDSComputation.btnDownloadChallan.Enabled = False
                    frmSalaryTDSComputation.btnF1.Enabled = False
                    frmSalaryTDSComputation.btnF10.Enabled = False
                    frmSalaryTDSComputation.btnF11.Enabled = False
                    frmSalaryTDSComputation.btnF12.Enabled = False
                    frmSalaryTDSComputation.btnF2.Enabled = False
                    frmSalaryTDSComputation.btnF3.Enabled = False
                    frmSalaryTDSComputation.btnF4.Enabled = False
                    frmSalaryTDSComputation.btnF5.Enabled = False
                    frmSalaryTDSComputation.btnF6.Enabled = False
                    frmSalaryTDSComputation.btnF7.Enabled = False
                    frmSalaryTDSComputation.btnF8.Enabled = False
                    frmSalaryTDSComputation.btnF9.Enabled = False
                    frmSalaryTDSComputation.btnImportTextFile.Enabled = False
                    frmSalaryTDSComputation.btnOkDeductor.Enabled = False
                    frmSalaryTDSComputation.btnReports.Enabled = False
                    frmSalaryTDSComputation.btnSalaryAnnexure.Enabled = False
                    frmSalaryTDSComputation.btnSave.Enabled = False
                    frmSalaryTDSComputation.btnSaveDeductee.Enabled = False
                    frmSalaryTDSComputation.btnVerifyChallan.Enabled = False
                    frmSalaryTDSComputation.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmSalaryTDSComputation.sprEntry_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmSalaryTDSComputation.sprTransDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    ' As in the non-salary branch, error skipping starts only here and covers just
                    ' the three context-menu lines.
                    On Error Resume Next
                    frmSalaryTDSComputation.sprChallan.ContextMenu = Nothing
                    frmSalaryTDSComputation.sprEntry.ContextMenu = Nothing
                    frmSalaryTDSComputation.sprTransDetails.ContextMenu = Nothing
                Else
                    ' Here too, an unrecognised permission value falls through to full access.
                    frmSalaryTDSComputation.MdiParent = Me.MdiParent
                    frmSalaryTDSComputation.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                    frmSalaryTDSComputation.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmSalaryTDSComputation.Show()
                    frmSalaryTDSComputation.BringToFront()
                End If
            Else
                ' Security off or Admin access: the salary window opens unlocked without a
                ' permission lookup.
                frmSalaryTDSComputation.MdiParent = Me.MdiParent
                frmSalaryTDSComputation.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                frmSalaryTDSComputation.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frmSalaryTDSComputation.Show()
                frmSalaryTDSComputation.BringToFront()
            End If
        ElseIf optTCS.Checked = True And optTCS.Enabled = True Then
            ' The TCS branch uses the module name "TCS Computation" and the window
            ' frmNonSalaryTCS, with the same four-way outcome.
            If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
                Dim lstrGetPermission As String
                lstrGetPermission = ""
                lstrGetPermission = GetModulePermission("TCS Computation")
                If lstrGetPermission = "Yes" Then
                    frmNonSalaryTCS.MdiParent = Me.MdiParent
                    frmNonSalaryTCS.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                    frmNonSalaryTCS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmNonSalaryTCS.Show()
                    frmNonSalaryTCS.BringToFront()
                ElseIf lstrGetPermission = "No" OrElse lstrGetPermission = "" Then
                    MsgBox("You don't have permission for TCS Computation. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                ElseIf lstrGetPermission = "Read Only" Then
                    frmNonSalaryTCS.MdiParent = Me.MdiParent
                    frmNonSalaryTCS.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                    frmNonSalaryTCS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmNonSalaryTCS.Show()
                    frmNonSalaryTCS.BringToFront()
                    ' The TCS lock keeps btnOk in the disabled set. Like the salary one, it has no
                    ' btnAddToMaster, btnImportExcel or import grid.
                    frmNonSalaryTCS.btnDownloadChallan.Enabled = False
                    frmNonSalaryTCS.btnF1.Enabled = False
                    frmNonSalaryTCS.btnF10.Enabled = False
                    frmNonSalaryTCS.btnF11.Enabled = False
                    frmNonSalaryTCS.btnF12.Enabled = False
                    frmNonSalaryTCS.btnF2.Enabled = False
                    frmNonSalaryTCS.btnF3.Enabled = False
                    frmNonSalaryTCS.btnF4.Enabled = False
                    frmNonSalaryTCS.btnF5.Enabled = False
                    frmNonSalaryTCS.btnF6.Enabled = False
                    frmNonSalaryTCS.btnF7.Enabled = False
                    frmNonSalaryTCS.btnF8.Enabled = False
                    frmNonSalaryTCS.btnF9.Enabled = False
                    frmNonSalaryTCS.btnImportTextFile.Enabled = False
                    frmNonSalaryTCS.btnOk.Enabled = False
                    frmNonSalaryTCS.btnOkDeductor.Enabled = False
                    frmNonSalaryTCS.btnReports.Enabled = False
                    frmNonSalaryTCS.btnSave.Enabled = False
                    frmNonSalaryTCS.btnSaveDeductee.Enabled = False
                    frmNonSalaryTCS.btnVerifyChallan.Enabled = False
                    frmNonSalaryTCS.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmNonSalaryTCS.sprEntry_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmNonSalaryTCS.sprTransDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    ' Error skipping again begins after the sheet lines and covers only the
                    ' context-menu clearing that ends this branch.
                    On Error Resume Next
                    frmNonSalaryTCS.sprChallan.ContextMenu = Nothing
                    frmNonSalaryTCS.sprEntry.ContextMenu = Nothing
                    frmNonSalaryTCS.sprTransDetails.ContextMenu = Nothing
                Else
                    frmNonSalaryTCS.MdiParent = Me.MdiParent
                    frmNonSalaryTCS.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                    frmNonSalaryTCS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmNonSalaryTCS.Show()
                    frmNonSalaryTCS.BringToFront()
                End If
            Else
                ' Security off or Admin access: the TCS window opens unlocked.
                frmNonSalaryTCS.MdiParent = Me.MdiParent
                frmNonSalaryTCS.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                frmNonSalaryTCS.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frmNonSalaryTCS.Show()
                frmNonSalaryTCS.BringToFront()
            End If
        ElseIf optNonRes.Checked = True And optNonRes.Enabled = True Then
            ' The non-residence branch is the last option tested. If this option is unchecked or
            ' disabled as well, the handler ends without opening anything.
            If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
                Dim lstrGetPermission As String
                lstrGetPermission = ""
                ' The module name passed here is "Non-Residence Computation". It is separate from
                ' the non-salary module, so denying one does not deny the other.
                lstrGetPermission = GetModulePermission("Non-Residence Computation")
                If lstrGetPermission = "Yes" Then
                    frmNonSalaryNonResidence.MdiParent = Me.MdiParent
                    frmNonSalaryNonResidence.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                    frmNonSalaryNonResidence.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmNonSalaryNonResidence.Show()
                    frmNonSalaryNonResidence.BringToFront()
                ElseIf lstrGetPermission = "No" OrElse lstrGetPermission = "" Then
                    MsgBox("You don't have permission for Non-Residence Computation. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                ElseIf lstrGetPermission = "Read Only" Then
                    frmNonSalaryNonResidence.MdiParent = Me.MdiParent
                    frmNonSalaryNonResidence.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                    frmNonSalaryNonResidence.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmNonSalaryNonResidence.Show()
                    frmNonSalaryNonResidence.BringToFront()
                    frmNonSalaryNonResidence.btnDownloadChallan.Enabled = False
                    frmNonSalaryNonResidence.btnF1.Enabled = False
                    frmNonSalaryNonResidence.btnF10.Enabled = False
                    frmNonSalaryNonResidence.btnF11.Enabled = False
                    frmNonSalaryNonResidence.btnF12.Enabled = False
                    frmNonSalaryNonResidence.btnF2.Enabled = False
                    frmNonSalaryNonResidence.btnF3.Enabled = False
                    frmNonSalaryNonResidence.btnF4.Enabled = False
                    frmNonSalaryNonResidence.btnF5.Enabled = False
                    frmNonSalaryNonResidence.btnF6.Enabled = False
                    frmNonSalaryNonResidence.btnF7.Enabled = False
                    frmNonSalaryNonResidence.btnF8.Enabled = False
                    frmNonSalaryNonResidence.btnF9.Enabled = False
                    frmNonSalaryNonResidence.btnImportTextFile.Enabled = False
                    frmNonSalaryNonResidence.btnOk.Enabled = False
                    frmNonSalaryNonResidence.btnOkDeductor.Enabled = False
                    frmNonSalaryNonResidence.btnReports.Enabled = False
                    frmNonSalaryNonResidence.btnSave.Enabled = False
                    frmNonSalaryNonResidence.btnSaveDeductee.Enabled = False
                    frmNonSalaryNonResidence.btnVerifyChallan.Enabled = False
                    frmNonSalaryNonResidence.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    ' Only the non-residence window has a sprCustomize grid. It is locked here and
                    ' its context menu is cleared below, so it gets the same treatment as the
                    ' other grids.
                    frmNonSalaryNonResidence.sprCustomize_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmNonSalaryNonResidence.sprEntry_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmNonSalaryNonResidence.sprTransDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    ' From this line on, errors in the four context-menu assignments are skipped
                    ' until the procedure exits.
                    On Error Resume Next
                    frmNonSalaryNonResidence.sprChallan.ContextMenu = Nothing
                    frmNonSalaryNonResidence.sprCustomize.ContextMenu = Nothing
                    frmNonSalaryNonResidence.sprEntry.ContextMenu = Nothing
                    frmNonSalaryNonResidence.sprTransDetails.ContextMenu = Nothing
                Else
                    ' An unrecognised permission value opens the non-residence window with full
                    ' access.
                    frmNonSalaryNonResidence.MdiParent = Me.MdiParent
                    frmNonSalaryNonResidence.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                    frmNonSalaryNonResidence.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                    frmNonSalaryNonResidence.Show()
                    frmNonSalaryNonResidence.BringToFront()
                End If
            Else
                ' Security off or Admin access: the non-residence window opens unlocked.
                frmNonSalaryNonResidence.MdiParent = Me.MdiParent
                frmNonSalaryNonResidence.lblAssesseeNo.Text = lnAssesseeNo.ToString()
                frmNonSalaryNonResidence.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frmNonSalaryNonResidence.Show()
                frmNonSalaryNonResidence.BringToFront()
            End If
        End If
    End Sub

    Private Sub btnAddress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddress.Click
        ' BringToFront raises the address group box to the top of its container's z-order, so it
        ' draws over any sibling control occupying the same area. Nothing is hidden or moved.
        grpAddress.BringToFront()
    End Sub

    Private Sub btnContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContact.Click
        ' This mirrors the address handler: the contact group is raised and the address group
        ' stays behind it until btnAddress is clicked again.
        grpContacts.BringToFront()
    End Sub
End Class
