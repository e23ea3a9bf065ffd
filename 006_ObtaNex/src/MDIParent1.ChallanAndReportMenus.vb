' Menu handlers on the MDI parent open the challan forms (285, 286, 287 and 26QC), a profile form,
' a signature utility and the TDS report for 3CD. Each gated handler follows the same ladder: if
' blnEnablePasswordSecurity is off, or strAccessLevel is "Admin", the form opens with full access;
' otherwise GetModulePermission for the module decides whether to deny, open read-only or open
' fully. The shared state read here is the security flag, the access level, lnAssesseeNo, the
' financial year in frmAssesseeIndex.cboFY and blnIsMySql. Read-only access works by showing the
' form first and then disabling its action buttons.
Imports System.Data.OleDb
Imports ObtaNex.GalreRen_TDS

Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

#Region "Challans"
    ''' <summary>
    ''' Opens the 285 challan form under the permission ladder. "Yes" opens it normally, "No" or an
    ''' empty string refuses with a message, "Read Only" opens it with its action buttons disabled,
    ''' and any other returned value falls through to the full-access Else branch.
    ''' </summary>
    Private Sub Challan285EqualizationLevyToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Challan285EqualizationLevyToolStrip.Click
        ' When password security is off, no access level or module permission is checked at all;
        ' the form opens directly in the outer Else.
        If blnEnablePasswordSecurity = True Then
            ' Admin users bypass the per-module lookup and get the full-access branch.
            If strAccessLevel <> "Admin" Then
                Dim strAccess As String = ""
                ' The module name string must match the key GetModulePermission looks up; all the
                ' challan handlers here share this same key, so one permission covers all of them.
                strAccess = GetModulePermission("Challan(s) / Challan Register")
                If strAccess = "Yes" Then
                    frmChallan285.MdiParent = Me
                    ' The current assessee is handed to the form through its label text.
                    frmChallan285.lblAssesseeNo.Text = lnAssesseeNo
                    frmChallan285.Show()
                    frmChallan285.BringToFront()
                ElseIf strAccess = "No" Or strAccess = "" Then
                    ' An empty result is treated the same as "No", so a missing permission denies
                    ' access; Exit Sub leaves before any form is shown.
                    MsgBox("You don't have permission for Challan(s) / Challan Register. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strAccess = "Read Only" Then
                    frmChallan285.MdiParent = Me
                    frmChallan285.lblAssesseeNo.Text = lnAssesseeNo
                    frmChallan285.Show()
                    frmChallan285.BringToFront()
                    ' Read-only mode shows the window, then disables every action button,
                    ' including the two extra buttons btnEPaymentSubSequentDate and btnViewAck
                    ' that the 286 and 287 handlers do not touch.
                    frmChallan285.btnBankMaster.Enabled = False
                    frmChallan285.btnDelete.Enabled = False
                    frmChallan285.btnEPayment.Enabled = False
                    frmChallan285.btnEPaymentWeb.Enabled = False
                    frmChallan285.btnNew.Enabled = False
                    frmChallan285.btnPreview.Enabled = False
                    frmChallan285.btnPrint.Enabled = False
                    frmChallan285.btnEPaymentSubSequentDate.Enabled = False
                    frmChallan285.btnViewAck.Enabled = False
                    frmChallan285.btnRefresh.Enabled = False
                Else
                    ' Reached only for a permission value other than "Yes", "No", "" or "Read
                    ' Only"; such a value gets full access, not denial.
                    frmChallan285.MdiParent = Me
                    frmChallan285.lblAssesseeNo.Text = lnAssesseeNo
                    frmChallan285.Show()
                    frmChallan285.BringToFront()
                End If
            Else
                frmChallan285.MdiParent = Me
                frmChallan285.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan285.Show()
                frmChallan285.BringToFront()
            End If
        Else
            frmChallan285.MdiParent = Me
            frmChallan285.lblAssesseeNo.Text = lnAssesseeNo
            frmChallan285.Show()
            frmChallan285.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Same ladder as the 285 handler, using the same "Challan(s) / Challan Register" permission
    ''' key, applied to the 286 challan form.
    ''' </summary>
    Private Sub Challan286ToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Challan286ToolStrip.Click
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strAccess As String = ""
                strAccess = GetModulePermission("Challan(s) / Challan Register")
                If strAccess = "Yes" Then
                    frmChallan286.MdiParent = Me
                    frmChallan286.lblAssesseeNo.Text = lnAssesseeNo
                    frmChallan286.Show()
                    frmChallan286.BringToFront()
                ElseIf strAccess = "No" Or strAccess = "" Then
                    MsgBox("You don't have permission for Challan(s) / Challan Register. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strAccess = "Read Only" Then
                    frmChallan286.MdiParent = Me
                    frmChallan286.lblAssesseeNo.Text = lnAssesseeNo
                    frmChallan286.Show()
                    frmChallan286.BringToFront()
                    ' The read-only list here has eight buttons; unlike the 285 form, it does not
                    ' disable a subsequent-date e-payment or view-acknowledgement button.
                    frmChallan286.btnBankMaster.Enabled = False
                    frmChallan286.btnDelete.Enabled = False
                    frmChallan286.btnEPayment.Enabled = False
                    frmChallan286.btnEPaymentWeb.Enabled = False
                    frmChallan286.btnNew.Enabled = False
                    frmChallan286.btnPreview.Enabled = False
                    frmChallan286.btnPrint.Enabled = False
                    frmChallan286.btnRefresh.Enabled = False
                Else
                    frmChallan286.MdiParent = Me
                    frmChallan286.lblAssesseeNo.Text = lnAssesseeNo
                    frmChallan286.Show()
                    frmChallan286.BringToFront()
                End If
            Else
                frmChallan286.MdiParent = Me
                frmChallan286.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan286.Show()
                frmChallan286.BringToFront()
            End If
        Else
            frmChallan286.MdiParent = Me
            frmChallan286.lblAssesseeNo.Text = lnAssesseeNo
            frmChallan286.Show()
            frmChallan286.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Same ladder again for the 287 challan form, with the same permission key and the same eight
    ''' read-only buttons as the 286 handler.
    ''' </summary>
    Private Sub Challan287ToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Challan287ToolStrip.Click
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strAccess As String = ""
                strAccess = GetModulePermission("Challan(s) / Challan Register")
                If strAccess = "Yes" Then
                    frmChallan287.MdiParent = Me
                    frmChallan287.lblAssesseeNo.Text = lnAssesseeNo
                    frmChallan287.Show()
                    frmChallan287.BringToFront()
                ElseIf strAccess = "No" Or strAccess = "" Then
                    MsgBox("You don't have permission for Challan(s) / Challan Register. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strAccess = "Read Only" Then
                    ' Show and BringToFront run before the buttons are disabled, so the window
                    ' appears first and is then restricted.
                    frmChallan287.MdiParent = Me
                    frmChallan287.lblAssesseeNo.Text = lnAssesseeNo
                    frmChallan287.Show()
                    frmChallan287.BringToFront()
                    frmChallan287.btnBankMaster.Enabled = False
                    frmChallan287.btnDelete.Enabled = False
                    frmChallan287.btnEPayment.Enabled = False
                    frmChallan287.btnEPaymentWeb.Enabled = False
                    frmChallan287.btnNew.Enabled = False
                    frmChallan287.btnPreview.Enabled = False
                    frmChallan287.btnPrint.Enabled = False
                    frmChallan287.btnRefresh.Enabled = False
                Else
                    frmChallan287.MdiParent = Me
                    frmChallan287.lblAssesseeNo.Text = lnAssesseeNo
                    frmChallan287.Show()
                    frmChallan287.BringToFront()
                End If
            Else
                frmChallan287.MdiParent = Me
                frmChallan287.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan287.Show()
                frmChallan287.BringToFront()
            End If
        Else
            frmChallan287.MdiParent = Me
            frmChallan287.lblAssesseeNo.Text = lnAssesseeNo
            frmChallan287.Show()
            frmChallan287.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens the profile update form with no permission check and no MdiParent assigned here.
    ''' </summary>
    Private Sub UpdateYourProfileInGalreRenOnlyForLicenseUserToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateYourProfileInTaxProOnlyForLicenseUserToolStripMenuItem.Click
        frmUpdateProfile.Show()
        frmUpdateProfile.BringToFront()
    End Sub

    ''' <summary>
    ''' Opens the 26QC challan-cum-return form under the same challan permission. Unlike the other
    ''' challan handlers, it creates a new instance with New on every click, so repeated clicks can
    ''' open several windows.
    ''' </summary>
    Private Sub ChallancumReturn26QCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChallancumReturn26QCToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel <> "Admin" Then
                Dim strAccess As String = ""
                strAccess = GetModulePermission("Challan(s) / Challan Register")
                If strAccess = "Yes" Then
                    ' The local variable has the same name as the form class; it refers to the
                    ' newly created instance, not to a shared one, and lnAssesseeNo is not passed
                    ' to this form.
                    Dim frmForm26QC As New frmForm26QC
                    frmForm26QC.MdiParent = Me
                    frmForm26QC.Show()
                    frmForm26QC.BringToFront()
                ElseIf strAccess = "No" Or strAccess = "" Then
                    MsgBox("You don't have permission for Challan(s) / Challan Register. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strAccess = "Read Only" Then
                    Dim frmForm26QC As New frmForm26QC
                    frmForm26QC.MdiParent = Me
                    frmForm26QC.Show()
                    frmForm26QC.BringToFront()
                    ' Read-only mode here disables btnSave and the payment, preview and print
                    ' buttons, so data on this form cannot be saved.
                    frmForm26QC.btnDemandPayment.Enabled = False
                    frmForm26QC.btnEPayment.Enabled = False
                    frmForm26QC.btnEPaymentSubSequent.Enabled = False
                    frmForm26QC.btnPreview.Enabled = False
                    frmForm26QC.btnPreviewPrintTable.Enabled = False
                    frmForm26QC.btnPrint.Enabled = False
                    frmForm26QC.btnSave.Enabled = False
                Else
                    Dim frmForm26QC As New frmForm26QC
                    frmForm26QC.MdiParent = Me
                    frmForm26QC.Show()
                    frmForm26QC.BringToFront()
                End If
            Else
                Dim frmForm26QC As New frmForm26QC
                frmForm26QC.MdiParent = Me
                frmForm26QC.Show()
                frmForm26QC.BringToFront()
            End If
        Else
            Dim frmForm26QC As New frmForm26QC
            frmForm26QC.MdiParent = Me
            frmForm26QC.Show()
            frmForm26QC.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Shows frmTDSSec194C modally with ShowDialog, with no permission check, so the caller waits
    ''' until that window is closed.
    ''' </summary>
    Private Sub GalreRenSignatureUtility_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaxProSignatureUtility.Click
        frmTDSSec194C.ShowDialog()
    End Sub
#End Region


#Region "Reports"
    ''' <summary>
    ''' Opens the TDS report for 3CD and picks one of two report forms by blnIsMySql. The permission
    ''' key is "Report", separate from the challan key.
    ''' </summary>
    Private Sub TDSReportFor3CDToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TDSReportFor3CDToolStripMenuItem7.Click
        frmTDSReportFor3CDMySQL.MdiParent = Me
        ' MdiParent is set on both report forms before branching, so the form that is not shown
        ' still gets this window as its parent.
        frmTDSReportFor3CD.MdiParent = Me
        ' False selects frmTDSReportFor3CD; True goes to the Else branch and uses
        ' frmTDSReportFor3CDMySQL. Both branches run the same permission ladder.
        If blnIsMySql = False Then
            If blnEnablePasswordSecurity = True Then
                If strAccessLevel <> "Admin" Then
                    Dim strAccess As String = ""
                    strAccess = GetModulePermission("Report")
                    If strAccess = "Yes" Then
                        frmTDSReportFor3CD.lblAssesseeNo.Text = lnAssesseeNo
                        ' The financial year is copied from the current text of the assessee index
                        ' combo box, so the report follows whatever year is selected there when
                        ' the menu is clicked.
                        frmTDSReportFor3CD.lblFY.Text = frmAssesseeIndex.cboFY.Text
                        frmTDSReportFor3CD.Show()
                        frmTDSReportFor3CD.BringToFront()
                    ElseIf strAccess = "No" Or strAccess = "" Then
                        MsgBox("You don't have permission for Report. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                        ' Denial leaves the method before any report form is shown, although both
                        ' forms already had their MdiParent set.
                        Exit Sub
                    ElseIf strAccess = "Read Only" Then
                        frmTDSReportFor3CD.lblAssesseeNo.Text = lnAssesseeNo
                        frmTDSReportFor3CD.lblFY.Text = frmAssesseeIndex.cboFY.Text
                        frmTDSReportFor3CD.Show()
                        frmTDSReportFor3CD.BringToFront()
                        ' Read-only for the report disables only Excel export and preview/print,
                        ' leaving the rest of the form usable.
                        frmTDSReportFor3CD.btnExportToExcel.Enabled = False
                        frmTDSReportFor3CD.btnPreviewPrint.Enabled = False
                    Else
                        frmTDSReportFor3CD.lblAssesseeNo.Text = lnAssesseeNo
                        frmTDSReportFor3CD.lblFY.Text = frmAssesseeIndex.cboFY.Text
                        frmTDSReportFor3CD.Show()
                        frmTDSReportFor3CD.BringToFront()
                    End If
                Else
                    frmTDSReportFor3CD.lblAssesseeNo.Text = lnAssesseeNo
                    frmTDSReportFor3CD.lblFY.Text = frmAssesseeIndex.cboFY.Text
                    frmTDSReportFor3CD.Show()
                    frmTDSReportFor3CD.BringToFront()
                End If
            Else
                frmTDSReportFor3CD.lblAssesseeNo.Text = lnAssesseeNo
                frmTDSReportFor3CD.lblFY.Text = frmAssesseeIndex.cboFY.Text
                frmTDSReportFor3CD.Show()
                frmTDSReportFor3CD.BringToFront()
            End If
        Else
            ' Same ladder as the non-MySQL branch, using the same "Report" key, but filling and
            ' showing frmTDSReportFor3CDMySQL.
            If blnEnablePasswordSecurity = True Then
                If strAccessLevel <> "Admin" Then
                    Dim strAccess As String = ""
                    strAccess = GetModulePermission("Report")
                    If strAccess = "Yes" Then
                        frmTDSReportFor3CDMySQL.lblAssesseeNo.Text = lnAssesseeNo
                        frmTDSReportFor3CDMySQL.lblFY.Text = frmAssesseeIndex.cboFY.Text
                        frmTDSReportFor3CDMySQL.Show()
                        frmTDSReportFor3CDMySQL.BringToFront()
                    ElseIf strAccess = "No" Or strAccess = "" Then
                        MsgBox("You don't have permission for Report. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                        Exit Sub
                    ElseIf strAccess = "Read Only" Then
                        frmTDSReportFor3CDMySQL.lblAssesseeNo.Text = lnAssesseeNo
                        frmTDSReportFor3CDMySQL.lblFY.Text = frmAssesseeIndex.cboFY.Text
                        frmTDSReportFor3CDMySQL.Show()
                        frmTDSReportFor3CDMySQL.BringToFront()
                        ' Read-only restrictions match the non-MySQL report: Excel export and
                        ' preview/print are disabled after the form is shown.
                        frmTDSReportFor3CDMySQL.btnExportToExcel.Enabled = False
                        frmTDSReportFor3CDMySQL.btnPreviewPrint.Enabled = False
                    Else
                        frmTDSReportFor3CDMySQL.lblAssesseeNo.Text = lnAssesseeNo
                        frmTDSReportFor3CDMySQL.lblFY.Text = frmAssesseeIndex.cboFY.Text
                        frmTDSReportFor3CDMySQL.Show()
                        frmTDSReportFor3CDMySQL.BringToFront()
                    End If
                Else
                    frmTDSReportFor3CDMySQL.lblAssesseeNo.Text = lnAssesseeNo
                    frmTDSReportFor3CDMySQL.lblFY.Text = frmAssesseeIndex.cboFY.Text
                    frmTDSReportFor3CDMySQL.Show()
                    frmTDSReportFor3CDMySQL.BringToFront()
                End If
            Else
                ' With password security off, the MySQL report form opens with full access, after
                ' its assessee and financial-year labels are filled.
                frmTDSReportFor3CDMySQL.lblAssesseeNo.Text = lnAssesseeNo
                frmTDSReportFor3CDMySQL.lblFY.Text = frmAssesseeIndex.cboFY.Text
                frmTDSReportFor3CDMySQL.Show()
                frmTDSReportFor3CDMySQL.BringToFront()
            End If
        End If

    End Sub
#End Region

End Class
