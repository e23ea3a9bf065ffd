' Opens the application's child windows from the menu, after checking the current user's rights
' for each module. Most handlers follow the same pattern. When password security is on and the
' user is not "Admin", GetModulePermission returns a string for a named module key. "Yes" opens
' the window normally. "No" or an empty string shows a message and stops. "Read Only" opens the
' window and then disables its editing, printing and export controls, and sets its Spread sheets
' to read-only. Any other value opens the window with full access. Three handlers instead load a
' fixed web page into the shared browser form, blocking until the page finishes loading.
Imports FarPoint.Win.Spread

Partial Public Class MDIParent1
    Inherits Form

    ''' <summary>
    ''' Each click creates a new import window with New, so several can be open at once. No
    ''' MdiParent is set, so the window opens outside the MDI container.
    ''' </summary>
    Private Sub ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem.Click
        ' The permission lookup only runs when security is on and the user is not an
        ' administrator. Both bypass cases fall to the plain open at the end.
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strPermission As String = ""

                ' "Import Assessee" must match the module name that GetModulePermission
                ' recognises. A different spelling would probably return something other than the
                ' four handled strings, and would land in the full-access Else branch.
                strPermission = GetModulePermission("Import Assessee")
                If strPermission = "Yes" Then
                    Dim frmTD As New frmImportMissingAssessee
                    frmTD.Show()
                    frmTD.BringToFront()
                ElseIf strPermission = "No" OrElse strPermission = "" Then
                    ' An empty result is treated the same as an explicit "No", so a module with no
                    ' stored permission is denied rather than opened.
                    MsgBox("You don't have permission for Import Assessee. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strPermission = "Read Only" Then
                    Dim frmTD As New frmImportMissingAssessee
                    frmTD.Show()
                    frmTD.BringToFront()
                    ' The controls are disabled only after Show, so the form's own load processing
                    ' has already run and cannot leave them enabled. Setting OperationMode to
                    ' ReadOnly stops cell editing on the Spread sheet.
                    frmTD.btnBrowse.Enabled = False
                    frmTD.btnImportData.Enabled = False
                    frmTD.sprAssessee_Sheet1.OperationMode = OperationMode.ReadOnly
                Else
                    ' Any permission text other than "Yes", "No", "" or "Read Only" reaches this
                    ' branch and gets the same full access as "Yes".
                    Dim frmTD As New frmImportMissingAssessee
                    frmTD.Show()
                    frmTD.BringToFront()
                End If
            Else
                ' Administrators skip the permission lookup entirely.
                Dim frmTD As New frmImportMissingAssessee
                frmTD.Show()
                frmTD.BringToFront()
            End If
        Else

            ' With password security off, every user gets full access.
            Dim frmTD As New frmImportMissingAssessee
            frmTD.Show()
            frmTD.BringToFront()
        End If
    End Sub

    'Short Deduction Register
    Private Sub ShortDeductionRegisterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShortDeductionRegisterToolStripMenuItem.Click
        ' The register is referenced by name rather than created with New, so repeated clicks
        ' reuse the same form object. MdiParent is assigned before the permission check, so it is
        ' set even when access is then refused.
        frmShortDeductionRegister.MdiParent = Me
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strPermission As String = ""

                strPermission = GetModulePermission("Short Deduction Register")
                If strPermission = "Yes" Then
                    ' The current assessee number from shared state is copied into the form's
                    ' label before Show, presumably so the form can read which assessee to load.
                    ' Every open path repeats this assignment.
                    frmShortDeductionRegister.lblAssesseeNo.Text = lnAssesseeNo
                    frmShortDeductionRegister.Show()
                    frmShortDeductionRegister.BringToFront()
                ElseIf strPermission = "No" OrElse strPermission = "" Then
                    MsgBox("You don't have permission for Short Deduction Register. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strPermission = "Read Only" Then
                    frmShortDeductionRegister.lblAssesseeNo.Text = lnAssesseeNo
                    frmShortDeductionRegister.Show()
                    frmShortDeductionRegister.BringToFront()
                    ' In read-only mode export, preview and save are all turned off, leaving only
                    ' viewing of the register grid.
                    frmShortDeductionRegister.btnExportToExcel.Enabled = False
                    frmShortDeductionRegister.btnPreview.Enabled = False
                    frmShortDeductionRegister.btnSave.Enabled = False
                    frmShortDeductionRegister.sprRegister_Sheet1.OperationMode = OperationMode.ReadOnly
                Else
                    frmShortDeductionRegister.lblAssesseeNo.Text = lnAssesseeNo
                    frmShortDeductionRegister.Show()
                    frmShortDeductionRegister.BringToFront()
                End If
            Else
                frmShortDeductionRegister.lblAssesseeNo.Text = lnAssesseeNo
                frmShortDeductionRegister.Show()
                frmShortDeductionRegister.BringToFront()
            End If
        Else
            frmShortDeductionRegister.lblAssesseeNo.Text = lnAssesseeNo
            frmShortDeductionRegister.Show()
            frmShortDeductionRegister.BringToFront()
        End If
    End Sub

    'Form 27C
    Private Sub Form27CToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form27CToolStripMenuItem.Click
        ' Form 27C and Form 15G both check the "Other TDS Form" key, so one permission setting
        ' controls both menus.
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strPermission As String = ""

                strPermission = GetModulePermission("Other TDS Form")
                If strPermission = "Yes" Then
                    ' A new Form 27C instance is built on every click and parented to this MDI
                    ' window before it is shown, so each click adds another child window.
                    Dim frm As New frmForm27C
                    frm.MdiParent = Me
                    frm.lblAssesseeNo.Text = lnAssesseeNo
                    frm.Show()
                    frm.BringToFront()
                ElseIf strPermission = "No" OrElse strPermission = "" Then
                    MsgBox("You don't have permission for Other TDS Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strPermission = "Read Only" Then
                    Dim frm As New frmForm27C
                    frm.MdiParent = Me
                    frm.lblAssesseeNo.Text = lnAssesseeNo
                    frm.Show()
                    frm.BringToFront()
                    ' Form 27C has no Spread sheet switched to read-only here. Restriction relies
                    ' only on disabling these six buttons.
                    frm.btnDeleteForm.Enabled = False
                    frm.btnFillFromAssesseeIndex.Enabled = False
                    frm.btnNew.Enabled = False
                    frm.btnPreview.Enabled = False
                    frm.btnPrint.Enabled = False
                    frm.btnSave.Enabled = False
                Else
                    Dim frm As New frmForm27C
                    frm.MdiParent = Me
                    frm.lblAssesseeNo.Text = lnAssesseeNo
                    frm.Show()
                    frm.BringToFront()
                End If
            Else
                Dim frm As New frmForm27C
                frm.MdiParent = Me
                frm.lblAssesseeNo.Text = lnAssesseeNo
                frm.Show()
                frm.BringToFront()
            End If
        Else
            Dim frm As New frmForm27C
            frm.MdiParent = Me
            frm.lblAssesseeNo.Text = lnAssesseeNo
            frm.Show()
            frm.BringToFront()
        End If
    End Sub

    'Form No. 28A
    Private Sub FormNo28AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FormNo28AToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strPermission As String = ""

                ' Form 28A and Form 34A share the "Other Form" key. For example, "Read Only" for
                ' that key restricts both forms in the same way.
                strPermission = GetModulePermission("Other Form")
                If strPermission = "Yes" Then
                    ' This handler does not assign MdiParent, so the form keeps whatever parent it
                    ' already has, and the same object is reused on each click.
                    frmForm28A.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm28A.Show()
                    frmForm28A.BringToFront()
                ElseIf strPermission = "No" OrElse strPermission = "" Then
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strPermission = "Read Only" Then
                    frmForm28A.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm28A.Show()
                    frmForm28A.BringToFront()
                    frmForm28A.btnPreview.Enabled = False
                    frmForm28A.btnPrint.Enabled = False
                    frmForm28A.btnSave.Enabled = False
                    ' Both Spread sheets on the form are locked, the firm-share grid and the
                    ' profit-and-gains grid.
                    frmForm28A.sprFirmShare_Sheet1.OperationMode = OperationMode.ReadOnly
                    frmForm28A.sprProfitGains_Sheet1.OperationMode = OperationMode.ReadOnly
                    ' From here to the end of the procedure, errors are skipped. If clearing
                    ' either context menu throws, the form stays open with the settings already
                    ' applied.
                    On Error Resume Next
                    ' Removing the context menu takes away right-click commands on the grids,
                    ' which setting OperationMode alone does not remove.
                    frmForm28A.sprFirmShare.ContextMenu = Nothing
                    frmForm28A.sprProfitGains.ContextMenu = Nothing
                Else
                    frmForm28A.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm28A.Show()
                    frmForm28A.BringToFront()
                End If
            Else
                frmForm28A.lblAssesseeNo.Text = lnAssesseeNo
                frmForm28A.Show()
                frmForm28A.BringToFront()
            End If
        Else
            frmForm28A.lblAssesseeNo.Text = lnAssesseeNo
            frmForm28A.Show()
            frmForm28A.BringToFront()
        End If
    End Sub

    'Form 34A
    Private Sub Form34AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form34AToolStripMenuItem.Click
        ' As with the short deduction register, the parent is set unconditionally before the
        ' permission result is known.
        frmForm34A.MdiParent = Me

        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strPermission As String = ""

                strPermission = GetModulePermission("Other Form")
                If strPermission = "Yes" Then
                    frmForm34A.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm34A.Show()
                    frmForm34A.BringToFront()
                ElseIf strPermission = "No" OrElse strPermission = "" Then
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strPermission = "Read Only" Then
                    frmForm34A.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm34A.Show()
                    frmForm34A.BringToFront()
                    frmForm34A.btnPreview.Enabled = False
                    frmForm34A.btnPrint.Enabled = False
                    frmForm34A.btnSave.Enabled = False
                    ' Both particulars grids are locked together with the three buttons, and their
                    ' context menus are then cleared under the same error suppression.
                    frmForm34A.sprPerticular6_Sheet1.OperationMode = OperationMode.ReadOnly
                    frmForm34A.sprPerticular9_Sheet1.OperationMode = OperationMode.ReadOnly
                    On Error Resume Next
                    frmForm34A.sprPerticular6.ContextMenu = Nothing
                    frmForm34A.sprPerticular9.ContextMenu = Nothing
                Else
                    frmForm34A.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm34A.Show()
                    frmForm34A.BringToFront()
                End If
            Else
                frmForm34A.lblAssesseeNo.Text = lnAssesseeNo
                frmForm34A.Show()
                frmForm34A.BringToFront()
            End If
        Else
            frmForm34A.lblAssesseeNo.Text = lnAssesseeNo
            frmForm34A.Show()
            frmForm34A.BringToFront()
        End If
    End Sub

    Private Sub Form26QAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form26QAToolStripMenuItem.Click

    End Sub

    Private Sub ColourToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColourToolStripMenuItem.Click
        ' Passes this click straight to the assessee index form's preset-theme handler with the
        ' same sender and arguments, so the theme logic lives only in that form.
        frmAssesseeIndex.ApplyPresetThemesToolStripMenuItem_Click(sender, e)
    End Sub


    ''' <summary>
    ''' This handler is Public, unlike its neighbours, so other code can open the corporate report
    ''' by calling it directly.
    ''' </summary>
    Public Sub CorporateReportToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles CorporateReportToolStripMenuItem7.Click
        frmETDCorporateReport.MdiParent = Me
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strPermission As String = ""

                strPermission = GetModulePermission("Report")
                If strPermission = "Yes" Then
                    frmETDCorporateReport.lblAssesseeNo.Text = lnAssesseeNo
                    ' Besides the assessee number, the report receives the financial year
                    ' currently shown in the assessee index form's combo box, as plain text. If
                    ' that combo is empty, the label is set to empty.
                    frmETDCorporateReport.lblFY.Text = frmAssesseeIndex.cboFY.Text
                    frmETDCorporateReport.Show()
                    frmETDCorporateReport.BringToFront()
                ElseIf strPermission = "No" OrElse strPermission = "" Then
                    MsgBox("You don't have permission for Report. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strPermission = "Read Only" Then
                    frmETDCorporateReport.lblAssesseeNo.Text = lnAssesseeNo
                    frmETDCorporateReport.lblFY.Text = frmAssesseeIndex.cboFY.Text
                    frmETDCorporateReport.Show()
                    frmETDCorporateReport.BringToFront()
                    ' Read-only users can still open the report but cannot preview it or export it
                    ' to Excel.
                    frmETDCorporateReport.btnExportTDSExcel.Enabled = False
                    frmETDCorporateReport.btnPreview.Enabled = False
                Else
                    frmETDCorporateReport.lblAssesseeNo.Text = lnAssesseeNo
                    frmETDCorporateReport.lblFY.Text = frmAssesseeIndex.cboFY.Text
                    frmETDCorporateReport.Show()
                    frmETDCorporateReport.BringToFront()
                End If
            Else
                frmETDCorporateReport.lblAssesseeNo.Text = lnAssesseeNo
                frmETDCorporateReport.lblFY.Text = frmAssesseeIndex.cboFY.Text
                frmETDCorporateReport.Show()
                frmETDCorporateReport.BringToFront()
            End If
        Else
            frmETDCorporateReport.lblAssesseeNo.Text = lnAssesseeNo
            frmETDCorporateReport.lblFY.Text = frmAssesseeIndex.cboFY.Text
            frmETDCorporateReport.Show()
            frmETDCorporateReport.BringToFront()
        End If
    End Sub


    Private Sub KnowYourPANToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KnowYourPANToolStripMenuItem.Click
        ' Any error in loading or showing the page is silently skipped, so a network failure still
        ' shows the browser form with whatever it managed to load.
        On Error Resume Next
        Dim myprintDocument = "https://incometaxindiaefiling.gov.in/e-Filing/Services/KnowYourPanLink.html"
        ' Script errors are suppressed so the embedded browser does not raise dialog boxes for
        ' faults in the remote page's scripts.
        frmWeb.WebBrowser1.ScriptErrorsSuppressed = True
        frmWeb.WebBrowser1.Navigate(myprintDocument)
        ' Navigate returns immediately. These two loops keep the message queue running with
        ' DoEvents until the browser stops being busy and reaches the Complete state. The click
        ' handler does not return until then, but the rest of the interface keeps responding.
        Do While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        Loop
        Do Until frmWeb.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop
        ' The form is shown only after loading ends, so the user never sees a half-drawn page.
        frmWeb.Show()
        frmWeb.BringToFront()
    End Sub
    Private Sub KnowYourTANToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KnowYourTANToolStripMenuItem.Click
        On Error Resume Next
        ' Same sequence as the PAN lookup, with a different fixed page loaded into the same shared
        ' browser form. Whichever lookup ran last replaces the previous page.
        Dim myprintDocument = "https://incometaxindiaefiling.gov.in/e-Filing/Services/KnowYourTanLink.html"
        frmWeb.WebBrowser1.ScriptErrorsSuppressed = True
        frmWeb.WebBrowser1.Navigate(myprintDocument)
        Do While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        Loop
        Do Until frmWeb.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop
        frmWeb.Show()
        frmWeb.BringToFront()
    End Sub

    Private Sub KnowYourJurisdictionalAOToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles KnowYourJurisdictionalAOToolStripMenuItem7.Click

        On Error Resume Next
        Dim myprintDocument = "https://incometaxindiaefiling.gov.in/e-Filing/Services/KnowYourJurisdictionLink.html"
        frmWeb.WebBrowser1.ScriptErrorsSuppressed = True
        frmWeb.WebBrowser1.Navigate(myprintDocument)
        Do While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        Loop
        Do Until frmWeb.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop
        With frmWeb
            ' The page is filled only after the load loops finish, because the element does not
            ' exist until the document is complete. It sets the "panOfDeductee" field's value to
            ' the PAN typed on the assessee index form. If the element is absent, GetElementById
            ' returns Nothing and the resulting error is skipped by On Error Resume Next.
            .WebBrowser1.Document.GetElementById("panOfDeductee").SetAttribute("Value", frmAssesseeIndex.txtPAN.Text)
        End With
        frmWeb.Show()
        frmWeb.BringToFront()
    End Sub

    Private Sub Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strPermission As String = ""

                ' Challan 284 uses the same permission key as the challan register, so access to
                ' regular challans also grants access here.
                strPermission = GetModulePermission("Challan(s) / Challan Register")
                If strPermission = "Yes" Then
                    frmChallan284.MdiParent = Me
                    frmChallan284.lblAssesseeNo.Text = lnAssesseeNo
                    frmChallan284.Show()
                    frmChallan284.BringToFront()
                ElseIf strPermission = "No" OrElse strPermission = "" Then
                    MsgBox("You don't have permission for Challan(s) / Challan Register. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strPermission = "Read Only" Then
                    ' The parent is assigned inside each branch that opens the form, so a refused
                    ' user leaves the form's parent unchanged.
                    frmChallan284.MdiParent = Me
                    frmChallan284.lblAssesseeNo.Text = lnAssesseeNo
                    frmChallan284.Show()
                    frmChallan284.BringToFront()
                    ' Read-only mode disables every action button, including e-payment, cheque
                    ' printing and refresh. The form then shows only what was already loaded when
                    ' it opened.
                    frmChallan284.btnBankMaster.Enabled = False
                    frmChallan284.btnDelete.Enabled = False
                    frmChallan284.btnEPayment.Enabled = False
                    frmChallan284.btnEPaymentWeb.Enabled = False
                    frmChallan284.btnNew.Enabled = False
                    frmChallan284.btnPreview.Enabled = False
                    frmChallan284.btnPrint.Enabled = False
                    frmChallan284.btnPrintCheque.Enabled = False
                    frmChallan284.btnRefresh.Enabled = False
                Else
                    frmChallan284.MdiParent = Me
                    frmChallan284.lblAssesseeNo.Text = lnAssesseeNo
                    frmChallan284.Show()
                    frmChallan284.BringToFront()
                End If
            Else
                frmChallan284.MdiParent = Me
                frmChallan284.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan284.Show()
                frmChallan284.BringToFront()
            End If
        Else
            frmChallan284.MdiParent = Me
            frmChallan284.lblAssesseeNo.Text = lnAssesseeNo
            frmChallan284.Show()
            frmChallan284.BringToFront()
        End If
    End Sub

    'Form 15G
    Private Sub Form15GToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form15GToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strPermission As String = ""

                strPermission = GetModulePermission("Other TDS Form")
                If strPermission = "Yes" Then
                    ' Each click creates a new Form 15G window parented to this MDI form, so
                    ' several declarations can be open side by side.
                    Dim FrmF15G As New FrmForm15G
                    FrmF15G.MdiParent = Me
                    FrmF15G.lblAssesseeNo.Text = lnAssesseeNo
                    FrmF15G.Show()
                    FrmF15G.BringToFront()
                ElseIf strPermission = "No" OrElse strPermission = "" Then
                    MsgBox("You don't have permission for Other TDS Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strPermission = "Read Only" Then
                    Dim FrmF15G As New FrmForm15G
                    FrmF15G.MdiParent = Me
                    FrmF15G.lblAssesseeNo.Text = lnAssesseeNo
                    FrmF15G.Show()
                    FrmF15G.BringToFront()
                    FrmF15G.btnDeleteForm.Enabled = False
                    FrmF15G.btnNew.Enabled = False
                    FrmF15G.btnPreview.Enabled = False
                    FrmF15G.btnPrint.Enabled = False
                    FrmF15G.btnSave.Enabled = False
                    ' Locking the income sheet prevents edits. The following error suppression
                    ' covers removing its context menu, and if that removal fails, the form is
                    ' left open in its restricted state.
                    FrmF15G.sprIncome_Sheet1.OperationMode = OperationMode.ReadOnly
                    On Error Resume Next
                    FrmF15G.sprIncome.ContextMenu = Nothing
                Else
                    Dim FrmF15G As New FrmForm15G
                    FrmF15G.MdiParent = Me
                    FrmF15G.lblAssesseeNo.Text = lnAssesseeNo
                    FrmF15G.Show()
                    FrmF15G.BringToFront()
                End If
            Else
                Dim FrmF15G As New FrmForm15G
                FrmF15G.MdiParent = Me
                FrmF15G.lblAssesseeNo.Text = lnAssesseeNo
                FrmF15G.Show()
                FrmF15G.BringToFront()
            End If
        Else
            Dim FrmF15G As New FrmForm15G
            FrmF15G.MdiParent = Me
            FrmF15G.lblAssesseeNo.Text = lnAssesseeNo
            FrmF15G.Show()
            FrmF15G.BringToFront()
        End If
    End Sub

End Class
