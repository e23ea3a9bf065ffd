' Menu click handlers of the main MDI window open the appendix, report, import and utility forms,
' launch government web lookups, and fetch template files. Several form-opening handlers share one
' gate: when password security is on and the user's access level is not "Admin",
' GetModulePermission is asked about a module name, and its answer decides whether the form opens
' fully, opens with its output controls disabled, or is refused with a message. Opened forms get
' the current assessee number, held in the shared lnAssesseeNo, through a label, and the corporate
' report also gets the financial year chosen on frmAssesseeIndex. Web lookups share strWebbrowser,
' which any lookup fills with a default when it is empty.
#Region "Imports"
Imports System.Data.OleDb
Imports System.Security.AccessControl
Imports TaxProTools
Imports FarPoint.Win.Spread.CellType
Imports PELVINORLicense
Imports System.Data.SqlClient
Imports System.Web
Imports Microsoft.Win32
Imports TaxProMain
#End Region
Partial Public Class MDIParent1
    Inherits Form
#Region "Other Form (Appendix Forms)"

    ''' <summary>
    ''' The gate runs only when blnEnablePasswordSecurity is True and strAccessLevel is not exactly
    ''' "Admin"; VB's And evaluates both sides. The answer is matched in order: "Yes" opens fully,
    ''' "No" or an empty string refuses, "Read Only" opens with outputs disabled, and any other
    ''' text, such as "Full", falls to the Else branch and gets full access like "Yes".
    ''' </summary>
    Private Sub VakalatnamaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form")
            If strModulePermission = "Yes" Then
                ' The form is reached by name rather than created with New, and the assessee
                ' number is written on every click, so a form that is already open is updated to
                ' the current assessee when brought to the front.
                frmVakalatnama.lblAssesseeNo.Text = lnAssesseeNo
                frmVakalatnama.Show()
                frmVakalatnama.BringToFront()
            ElseIf strModulePermission = "No" or strModulePermission = "" Then
                MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                frmVakalatnama.lblAssesseeNo.Text = lnAssesseeNo
                frmVakalatnama.Show()
                frmVakalatnama.BringToFront()
                ' Disabling happens after Show, so the form is visible with its data but cannot be
                ' previewed, printed or saved.
                frmVakalatnama.btnPreview.Enabled = False
                frmVakalatnama.btnPrint.Enabled = False
                frmVakalatnama.btnSave.Enabled = False
            Else
                ' Reached by any permission text other than the three checked above.
                frmVakalatnama.lblAssesseeNo.Text = lnAssesseeNo
                frmVakalatnama.Show()
                frmVakalatnama.BringToFront()
            End If
        Else
            ' Security off or an Admin user: the form opens without asking for permission.
            frmVakalatnama.lblAssesseeNo.Text = lnAssesseeNo
            frmVakalatnama.Show()
            frmVakalatnama.BringToFront()
        End If
    End Sub

    Private Sub Form10IToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form")
        Else
        End If
    End Sub

    Private Sub Form29BToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Form36ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form")
        Else
        End If
    End Sub

    Private Sub Form60ToolStripMenuItem7_Click(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form")
        Else

        End If
    End Sub

    Private Sub Form10CCCToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form")
        Else
        End If
    End Sub

    Private Sub Form10GToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form")
        Else
        End If
    End Sub
#End Region
#Region "Other TDS Form"
''' <summary>
''' A new frmImportMissingAssessee is created on every click, so repeated clicks open separate
''' windows; unlike the other forms here, no assessee number is passed to it.
''' </summary>
Private Sub ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem.Click
    If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
        Dim strModulePermission As String = ""
        strModulePermission = GetModulePermission("Import Assessee")
        If strModulePermission = "Yes" Then
            Dim frmImportAssessee As New frmImportMissingAssessee
            frmImportAssessee.Show()
            frmImportAssessee.BringToFront()
        ElseIf strModulePermission = "No" or strModulePermission = "" Then
            MsgBox("You don't have permission for Import Assessee. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
            Exit Sub
        ElseIf strModulePermission = "Read Only" Then
            Dim frmImportAssessee As New frmImportMissingAssessee
            frmImportAssessee.Show()
            frmImportAssessee.BringToFront()
            ' Read Only blocks choosing a source and running the import, and the sheet's ReadOnly
            ' OperationMode stops cells from being edited, leaving the list viewable only.
            frmImportAssessee.btnBrowse.Enabled = False
            frmImportAssessee.btnImportData.Enabled = False
            frmImportAssessee.sprAssessee_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.[ReadOnly]
        Else
            Dim frmImportAssessee As New frmImportMissingAssessee
            frmImportAssessee.Show()
            frmImportAssessee.BringToFront()
        End If
    Else
        Dim frmImportAssessee As New frmImportMissingAssessee
        frmImportAssessee.Show()
        frmImportAssessee.BringToFront()
    End If
End Sub

    Private Sub ShortDeductionRegisterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShortDeductionRegisterToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' Same gate as the other handlers, checked against the "Short Deduction Register"
            ' module.
            strModulePermission = GetModulePermission("Short Deduction Register")
            If strModulePermission = "Yes" Then
                frmShortDeductionRegister.lblAssesseeNo.Text = lnAssesseeNo
                frmShortDeductionRegister.Show()
                frmShortDeductionRegister.BringToFront()
            ElseIf strModulePermission = "No" or strModulePermission = "" Then
                MsgBox("You don't have permission for Short Deduction Register. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                frmShortDeductionRegister.lblAssesseeNo.Text = lnAssesseeNo
                frmShortDeductionRegister.Show()
                frmShortDeductionRegister.BringToFront()
                ' Read Only removes every output path here: Excel export, preview and save, plus
                ' editing of the register sheet.
                frmShortDeductionRegister.btnExportToExcel.Enabled = False
                frmShortDeductionRegister.btnPreview.Enabled = False
                frmShortDeductionRegister.btnSave.Enabled = False
                frmShortDeductionRegister.sprRegister_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.[ReadOnly]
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

    Private Sub Form27CToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub FormNo28AToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Form34AToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Form26QAToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

#End Region
Private Sub ColourToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColourToolStripMenuItem.Click
        ' Delegates to frmAssesseeIndex's theme handler, passing the same sender and event
        ' arguments, so both menus apply themes through one routine.
        frmAssesseeIndex.ApplyPresetThemesToolStripMenuItem_Click(sender, e)
    End Sub

''' <summary>
''' Public, so it can be called directly as well as from the menu; the report is checked against the
''' general "Report" module.
''' </summary>
Public Sub CorporateReportToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CorporateReportToolStripMenuItem7.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Report")
            If strModulePermission = "Yes" Then
                frmETDCorporateReport.lblAssesseeNo.Text = lnAssesseeNo
                ' The financial year is copied as raw combo text; an empty selection gives the
                ' report an empty year label.
                frmETDCorporateReport.lblFY.Text = frmAssesseeIndex.cboFY.Text
                frmETDCorporateReport.Show()
                frmETDCorporateReport.BringToFront()
            ElseIf strModulePermission = "No" or strModulePermission = "" Then
                MsgBox("You don't have permission for Report. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                frmETDCorporateReport.lblAssesseeNo.Text = lnAssesseeNo
                frmETDCorporateReport.lblFY.Text = frmAssesseeIndex.cboFY.Text
                frmETDCorporateReport.Show()
                frmETDCorporateReport.BringToFront()
                ' Read Only disables only Excel export and preview; the report still opens with
                ' its data.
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
    End Sub

Private Sub KnowYourPANToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KnowYourPANToolStripMenuItem.Click
        ' In VB a String compared with Nothing is True for both Nothing and "", so an empty
        ' browser setting also falls back to "Chrome"; the value is stored in the shared field, so
        ' later lookups reuse it.
        If strWebbrowser = Nothing Then
            strWebbrowser = "Chrome"
        End If
        ' A fresh DriverForAutomation is made per click from the browser name, then sent to the
        ' fixed PAN verification page.
        Dim Launchbrowser As New DriverForAutomation(strWebbrowser)
        Launchbrowser.Navigate("https://traces.tdscpc.gov.in/auth/pan-verification/individual-pan-verification")
    End Sub

    Private Sub KnowYourTANToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KnowYourTANToolStripMenuItem.Click
        ' Same browser fallback as the PAN lookup; this one opens the TAN lookup page.
        If strWebbrowser = Nothing Then
            strWebbrowser = "Chrome"
        End If
        Dim Launchbrowser As New DriverForAutomation(strWebbrowser)
        Launchbrowser.Navigate("https://eportal.incometax.gov.in/iec/foservices/#/pre-login/knowYourTAN")
    End Sub

Private Sub KnowYourJurisdictionalAOToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KnowYourJurisdictionalAOToolStripMenuItem7.Click
        ' Same browser fallback; this one opens the jurisdictional officer lookup page.
        If strWebbrowser = Nothing Then
            strWebbrowser = "Chrome"
        End If
        Dim Launchbrowser As New DriverForAutomation(strWebbrowser)
        Launchbrowser.Navigate("https://eportal.incometax.gov.in/iec/foservices/#/pre-login/knowYourAO")
    End Sub

    Private Sub Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Challan(s) / Challan Register")
        Else
        End If
    End Sub

    Private Sub Form15GToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other TDS Form")
        Else
        End If
    End Sub

    Private Sub Form15HToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other TDS Form")
        Else
        End If
    End Sub
    ''' <summary>
    ''' Public so it can be invoked directly; checked against the "User Management" module.
    ''' </summary>
    Public Sub UserManagementToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserManagementToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("User Management")
            If strModulePermission = "Yes" Then
                Dim frmUserManagement As New frmUserManagement
                ' Each click makes a new instance and sets MdiParent to this window, so it opens
                ' as a child inside the main window.
                frmUserManagement.MdiParent = Me
                frmUserManagement.lblAssesseeNo.Text = lnAssesseeNo
                frmUserManagement.Show()
                frmUserManagement.BringToFront()
            ElseIf strModulePermission = "No" or strModulePermission = "" Then
                MsgBox("You don't have permission for User Management. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
            Else
                Dim frmUserManagement As New frmUserManagement
                frmUserManagement.MdiParent = Me
                frmUserManagement.lblAssesseeNo.Text = lnAssesseeNo
                frmUserManagement.Show()
                frmUserManagement.BringToFront()
            End If
        Else
            Dim frmUserManagement As New frmUserManagement
            frmUserManagement.MdiParent = Me
            frmUserManagement.lblAssesseeNo.Text = lnAssesseeNo
            frmUserManagement.Show()
            frmUserManagement.BringToFront()
        End If
    End Sub


    Private Sub ToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Form15G15HTemplateToolStripMenuItem7.Click
        ' If Shell throws, On Error Resume Next ignores it and the click silently does nothing.
        ' Explorer receives the web address as its argument and passes it to the default browser,
        ' which starts the template download, maximized and focused.
        On Error Resume Next
        Shell("explorer " & "https://products.peldedor.com/temp/Template15G15H.rar", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub TDSMailManagerToolStripMenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TDSMailManagerToolStripMenuItem8.Click
        ' Opens without any permission check, whatever the user's access level.
        frmTDSMailManager.Show()
        frmTDSMailManager.BringToFront()
    End Sub

    Private Sub CopyAssesseewiseDataFromBackupToolStripMenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyAssesseewiseDataFromBackupToolStripMenuItem8.Click
        ' Also opens without a permission check; the form is reached by name, so a second click
        ' brings the same form forward.
        frmCopySQLAssessee.Show()
        frmCopySQLAssessee.BringToFront()
    End Sub

    Private Sub Form60NewToolStripMenuItem8_Click(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form")
        Else

        End If
    End Sub

    Private Sub Form15HConsolidatedToolStripMenuItem9_Click(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other TDS Form")
        Else
        End If
    End Sub

    Private Sub Form35NewToolStripMenuItem9_Click(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form")
        Else

        End If
    End Sub

    Private Sub Form61ToolStripMenuItem10_Click(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form")
        Else
        End If
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        ' The year gate compares strings character by character: "2025-2026" against "2026-2027"
        ' first differs at the fourth character, '5' < '6', so it fails and the message shows;
        ' "2026-2027" and "2027-2028" pass; an empty combo is less than any text and fails.
        If frmAssesseeIndex.cboFY.Text >= "2026-2027" Then
        ' Made an MDI child before it is shown (its Load does it too late for Mono).
        frmform121_15G_15G.MdiParent = Me
        ' Inside the year gate the usual permission check runs against the "Other TDS Form"
        ' module.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other TDS Form")
            If strModulePermission = "Yes" Then
                frmform121_15G_15G.lblAssesseeNo.Text = lnAssesseeNo
                frmform121_15G_15G.Show()
                frmform121_15G_15G.BringToFront()
            ElseIf strModulePermission = "No" or strModulePermission = "" Then
                MsgBox("You don't have permission for Other TDS Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                frmform121_15G_15G.lblAssesseeNo.Text = lnAssesseeNo
                frmform121_15G_15G.Show()
                frmform121_15G_15G.BringToFront()
                ' Read Only disables preview and save and makes the basic-details sheet
                ' non-editable.
                frmform121_15G_15G.btnPreview.Enabled = False
                frmform121_15G_15G.btnSave.Enabled = False
                frmform121_15G_15G.sprBasicDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.[ReadOnly]
                ' On Error Resume Next stays in effect for the rest of the procedure, so a failure
                ' while clearing the context menu is ignored and the form stays open.
                On Error Resume Next
                ' Clearing the context menu removes the sheet's right-click actions, which could
                ' otherwise offer ways round the read-only state.
                frmform121_15G_15G.sprBasicDetails.ContextMenu = Nothing
            Else
                frmform121_15G_15G.lblAssesseeNo.Text = lnAssesseeNo
                frmform121_15G_15G.Show()
                frmform121_15G_15G.BringToFront()
            End If
        Else
            ' Security off or an Admin user: the form opens fully.
            frmform121_15G_15G.lblAssesseeNo.Text = lnAssesseeNo
            frmform121_15G_15G.Show()
            frmform121_15G_15G.BringToFront()
        End If
        Else
            ' Shown for any selected year that sorts before "2026-2027", including an empty
            ' selection; no form is opened.
            MessageBox.Show("Please Select the Tax Year...")
        End If
    End Sub

    Private Sub Form15CBNewToolStripMenuItem10_Click(sender As Object, e As EventArgs)
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other TDS Form")
        Else

        End If
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TDSReturnFileTemplateToolStripMenuItem10.Click
        ' As with the 15G/15H template, errors are ignored and Explorer hands the address to the
        ' default browser to download the return-file Excel template.
        On Error Resume Next
        Shell("explorer " & "https://products.peldedor.com/Temp/TDS%20Return%20File%20Details%20Excel%20Template.xls", AppWinStyle.MaximizedFocus)
    End Sub
    Private Sub Form12BATemplateToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles Form12BATemplateToolStripMenuItem7.Click
        ' Same download pattern for the Form 12BA Excel template; Shell failures are ignored.
        On Error Resume Next
        Shell("explorer " & "https://products.peldedor.com/Temp/Form%2012BA%20Template.xls", AppWinStyle.MaximizedFocus)
    End Sub
    Private Sub UpdateYourProfileInTaxProOnlyForLicenseUserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateYourProfileInTaxProOnlyForLicenseUserToolStripMenuItem.Click
        ' The profile form opens with no permission check.
        frmUpdateProfile.Show()
        frmUpdateProfile.BringToFront()
    End Sub

    Private Sub TaxProSignatureUtility_Click(sender As Object, e As EventArgs) Handles TaxProSignatureUtility.Click
        ' ShowDialog opens the form modally, so this handler waits until it closes, unlike the
        ' non-modal Show used everywhere else here.
        frmTDSSec194C.ShowDialog()
    End Sub
    End Class
