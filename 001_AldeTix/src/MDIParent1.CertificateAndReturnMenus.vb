' Handles the main MDI window's menu items for return forms, certificates, reports, settings, help
' links, backup and exit. Most form-opening handlers follow one pattern. When password security is
' on and the user is not Admin, GetModulePermission returns a string for a module name. No or
' empty blocks with a message, Read Only opens the form and then disables its editing controls,
' and any other value opens it normally. New child windows get this form as MdiParent and the
' current assessee from lnAssesseeNo. Exit and Backup close cnTPTDS, may start a helper executable
' from the startup folder, and then end the process.
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a new 26Q window on each click. No or empty show a message and stop, and Read Only
    ''' jumps to the restricted path. Yes or any other value leaves the If and falls into Permission
    ''' below, which is also where the GoTo sends the no-security and Admin case.
    ''' </summary>
    Public Sub Form26QToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form26QToolStripMenuItem.Click
        If (blnEnablePasswordSecurity = True) And strAccessLevel <> "Admin" Then
            Dim strReturn As String = ""
            strReturn = GetModulePermission("26Q")
            If strReturn = "Yes" Then
            ElseIf strReturn = "No" Then
                MsgBox("You don't have permission for Form 26Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strReturn = "" Then
                MsgBox("You don't have permission for Form 26Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strReturn = "Read Only" Then
                GoTo [ReadOnly]
            Else

            End If
        Else
            GoTo Permission

        End If
Permission:
        ' This compares the year labels as text, not as numbers. For labels of equal length in the
        ' same start-end layout, character order matches year order, so any earlier year exits
        ' without opening anything and without a message.
        If frmAssesseeIndex.cboFY.Text >= "2026-2027" Then
            Dim frmTDSNew As New frmForm140_26Q
            frmTDSNew.MdiParent = Me
            ' The child form receives the assessee through label text. The old number is copied
            ' from frmAssesseeIndex, so that form must already hold the selected assessee and
            ' year.
            frmTDSNew.lblAssesseeNo.Text = lnAssesseeNo
            frmTDSNew.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
            frmTDSNew.Show()
            frmTDSNew.BringToFront()
        Else
            Exit Sub
        End If
        Exit Sub

[ReadOnly]:
        If frmAssesseeIndex.cboFY.Text >= "2026-2027" Then
            Dim frmTDSNew As New frmForm140_26Q
            frmTDSNew.MdiParent = Me
            frmTDSNew.lblAssesseeNo.Text = lnAssesseeNo
            frmTDSNew.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
            frmTDSNew.Show()
            frmTDSNew.BringToFront()

            ' These controls are disabled after Show, so anything the form's Load code sets during
            ' Show is overridden. If these lines are placed before Show, Load could enable the
            ' buttons again.
            frmTDSNew.btnImportTextFile.Enabled = False
            frmTDSNew.btnSave.Enabled = False
            frmTDSNew.btnVerifyChallan.Enabled = False
            ' Putting the challan sheet in ReadOnly operation mode stops cell editing in the grid.
            frmTDSNew.sprChallan_Sheet1.OperationMode = OperationMode.ReadOnly
            ' From this point errors are ignored for the rest of the procedure, so a failure while
            ' clearing the grid's context menu does not stop the handler. Only Exit Sub follows.
            On Error Resume Next
            frmTDSNew.sprChallan.ContextMenu = Nothing
        Else
            Exit Sub
        End If
        Exit Sub
    End Sub


    Private Sub DoNotUseFVUJarFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoNotUseFVUJarFileToolStripMenuItem.Click
        ' Uses the default instance with no MdiParent, so the form opens as a separate top-level
        ' window and a second click re-shows the same window.
        frmTDSOptions.Show()
        frmTDSOptions.BringToFront()
    End Sub
    Public Sub ChallancumReturn26QBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChallancumReturn26QBToolStripMenuItem.Click
        ' Uses the default instance rather than New, so repeated clicks re-show one window. No
        ' permission check or year check applies here.
        frmForm141.MdiParent = Me
        frmForm141.Show()
        frmForm141.BringToFront()
    End Sub
    Public Sub Form24G_137ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form24G_137ToolStripMenuItem.Click
        ' Applies the same year gate as 26Q but checks no permission. An earlier year exits
        ' without a message.
        If frmAssesseeIndex.cboFY.Text >= "2026-2027" Then
            Dim frmTDSNew As New frmForm137_24G
            frmTDSNew.MdiParent = Me
            frmTDSNew.lblAssesseeNo.Text = lnAssesseeNo
            frmTDSNew.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
            frmTDSNew.Show()
            frmTDSNew.BringToFront()
        Else
            Exit Sub
        End If
    End Sub
    Private Sub PANFormToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' End stops the process at once without running the normal form closing path, so every Yes
        ' branch below finishes here. Answering No returns to the application unchanged.
        If MsgBox("Do you want to Close the TaxPro e-TDS Software", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If blnAskForBackup = True Then
                ' Users without backup permission end here without being offered a backup.
                If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
                    ' Only the exact string No ends the application here. An empty permission
                    ' string, which the other handlers treat as denied, still reaches the backup
                    ' prompt.
                    If GetModulePermission("Backup") = "No" Then End
                End If
                If MsgBox("Do you want to take the Backup of TaxPro e-TDS?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The shared connection is closed before the helper starts, so this process
                    ' does not hold it while the helper runs. If the helper file is missing, the
                    ' application still ends with no message.
                    cnTPTDS.Close()
                    If System.IO.File.Exists(Application.StartupPath & "\VelteLor.exe") = True Then
                        ' Shell passes BackUpFromTDS to the helper on its command line and returns
                        ' without waiting, so End runs immediately after.
                        Shell(Application.StartupPath & "\VelteLor.exe BackUpFromTDS", AppWinStyle.NormalFocus)
                    End If
                    End
                Else
                    End
                End If
            Else
                End
            End If
        End If
    End Sub
    Public Sub PANForm49AAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Follows the same permission pattern as 26Q under the module name Certificate, with no year
    ''' check. Each click creates a new frmForm131_16A.
    ''' </summary>
    Public Sub Form16ASoftwareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form16ASoftwareToolStripMenuItem.Click
        'Goto certificate form
        If (blnEnablePasswordSecurity = True) And strAccessLevel <> "Admin" Then
            Dim strReturn As String = ""
            strReturn = GetModulePermission("Certificate")
            If strReturn = "Yes" Then
            ElseIf strReturn = "No" Then
                MsgBox("You don't have permission for TDS/TCS Certificate. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strReturn = "" Then
                MsgBox("You don't have permission for TDS/TCS Certificate. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strReturn = "Read Only" Then
                GoTo [ReadOnly]
            Else

            End If
        Else
            ' With no security, or for Admin, the form opens directly and the handler exits before
            ' reaching the permitted-user path below, which opens an identical window.
            Dim frm16ANew As New frmForm131_16A
            frm16ANew.MdiParent = Me
            frm16ANew.lblAssesseeNo.Text = lnAssesseeNo
            frm16ANew.Show()
            frm16ANew.BringToFront()
            Exit Sub
        End If
        Dim frm16ANew2 As New frmForm131_16A
        frm16ANew2.MdiParent = Me
        frm16ANew2.lblAssesseeNo.Text = lnAssesseeNo
        frm16ANew2.Show()
        frm16ANew2.BringToFront()
        Exit Sub
' For Read Only, the form is shown and then its export, delete, generate, preview, print and save
' buttons are disabled, so the certificates can only be viewed.
[ReadOnly]:
        Dim frm16ANew1 As New frmForm131_16A
        frm16ANew1.MdiParent = Me
        frm16ANew1.lblAssesseeNo.Text = lnAssesseeNo
        frm16ANew1.Show()
        frm16ANew1.BringToFront()

        frm16ANew1.btnBulkExport.Enabled = False
        frm16ANew1.btnDeleteAll.Enabled = False
        frm16ANew1.btnDeleteSelected.Enabled = False
        frm16ANew1.btnExportCertificate.Enabled = False
        frm16ANew1.btnExportRegister.Enabled = False
        frm16ANew1.btnGenerateCertificate.Enabled = False
        frm16ANew1.btnPreview.Enabled = False
        frm16ANew1.btnPreviewRegister.Enabled = False
        frm16ANew1.btnPrint.Enabled = False
        frm16ANew1.btnSave.Enabled = False
        frm16ANew1.btnSaveCustomNoAndStatus.Enabled = False
        frm16ANew1.Button1.Enabled = False
    End Sub
    ''' <summary>
    ''' Reads the same Certificate permission as the 16A handler, so one setting governs both
    ''' certificate forms. The read-only branch disables the same set of button names on
    ''' frmForm133_27D.
    ''' </summary>
    Private Sub Form27DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form27DToolStripMenuItem.Click
        If (blnEnablePasswordSecurity = True) And strAccessLevel <> "Admin" Then
            Dim strReturn As String = ""
            strReturn = GetModulePermission("Certificate")
            If strReturn = "Yes" Then
            ElseIf strReturn = "No" Then
                MsgBox("You don't have permission for TDS/TCS Certificate. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strReturn = "" Then
                MsgBox("You don't have permission for TDS/TCS Certificate. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strReturn = "Read Only" Then
                GoTo [ReadOnly]
            Else

            End If
        Else
            Dim frm27DNew As New frmForm133_27D
            frm27DNew.MdiParent = Me
            frm27DNew.lblAssesseeNo.Text = lnAssesseeNo
            frm27DNew.Show()
            frm27DNew.BringToFront()
            Exit Sub
        End If
        Dim frm27DNew2 As New frmForm133_27D
        frm27DNew2.MdiParent = Me
        frm27DNew2.lblAssesseeNo.Text = lnAssesseeNo
        frm27DNew2.Show()
        frm27DNew2.BringToFront()
        Exit Sub
[ReadOnly]:
        Dim frm27DNew1 As New frmForm133_27D
        frm27DNew1.MdiParent = Me
        frm27DNew1.lblAssesseeNo.Text = lnAssesseeNo
        frm27DNew1.Show()
        frm27DNew1.BringToFront()

        frm27DNew1.btnBulkExport.Enabled = False
        frm27DNew1.btnDeleteAll.Enabled = False
        frm27DNew1.btnDeleteSelected.Enabled = False
        frm27DNew1.btnExportCertificate.Enabled = False
        frm27DNew1.btnExportRegister.Enabled = False
        frm27DNew1.btnGenerateCertificate.Enabled = False
        frm27DNew1.btnPreview.Enabled = False
        frm27DNew1.btnPreviewRegister.Enabled = False
        frm27DNew1.btnPrint.Enabled = False
        frm27DNew1.btnSave.Enabled = False
        frm27DNew1.btnSaveCustomNoAndStatus.Enabled = False
        frm27DNew1.Button1.Enabled = False

    End Sub
    Public Sub TDSCPCQuickLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TDSCPCQuickLinksToolStripMenuItem.Click
        ' Opens a default instance with no MdiParent and no permission check.
        frmTracesLink2025.Show()
        frmTracesLink2025.BringToFront()
    End Sub
    Public Sub NSDLQuickLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NSDLQuickLinksToolStripMenuItem.Click
        ' The assessee label is set before Show, so a window that is already open takes the
        ' current assessee when it is shown again.
        frmNSDLQuickLinks.lblAssesseeNo.Text = lnAssesseeNo
        frmNSDLQuickLinks.Show()
        frmNSDLQuickLinks.BringToFront()
    End Sub
    ''' <summary>
    ''' Reads the Report permission. frmETDSReport is used as the default instance, so each click
    ''' re-shows one window after updating its assessee label rather than creating a new one.
    ''' </summary>
    Public Sub ReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportsToolStripMenuItem.Click
        If (blnEnablePasswordSecurity = True) And strAccessLevel <> "Admin" Then
            Dim strReturn As String = ""
            strReturn = GetModulePermission("Report")
            If strReturn = "Yes" Then
            ElseIf strReturn = "No" Then
                MsgBox("You don't have permission for Report. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strReturn = "" Then
                MsgBox("You don't have permission for Report. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strReturn = "Read Only" Then
                GoTo [ReadOnly]
            Else

            End If
        Else
            frmETDSReport.lblAssesseeNo.Text = lnAssesseeNo
            frmETDSReport.Show()
            frmETDSReport.BringToFront()
            Exit Sub
        End If
        frmETDSReport.lblAssesseeNo.Text = lnAssesseeNo
        frmETDSReport.Show()
        frmETDSReport.BringToFront()
        Exit Sub
[ReadOnly]:
        frmETDSReport.lblAssesseeNo.Text = lnAssesseeNo
        frmETDSReport.Show()
        frmETDSReport.BringToFront()
        ' Read Only disables only export to Excel and preview/print, and the report itself still
        ' displays.
        frmETDSReport.btnExportToExcel.Enabled = False
        frmETDSReport.btnPreviewPrint.Enabled = False

    End Sub
    Public Sub Form16TRACESToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Reads the Application Setting permission. With Read Only the settings window still opens but
    ''' blocks OK, creating the database list, browsing and typing a shared path.
    ''' </summary>
    Private Sub ApplicationSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicationSettingToolStripMenuItem.Click
        If (blnEnablePasswordSecurity = True) And strAccessLevel <> "Admin" Then
            Dim strReturn As String = ""
            strReturn = GetModulePermission("Application Setting")
            If strReturn = "Yes" Then
            ElseIf strReturn = "No" Then
                MsgBox("You don't have permission for Application/Database Setting. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strReturn = "" Then
                MsgBox("You don't have permission for Application/Database Setting. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strReturn = "Read Only" Then
                GoTo [ReadOnly]
            Else

            End If
        Else
            frmApplicationSetting.Show()
            frmApplicationSetting.BringToFront()

            Exit Sub
        End If
        frmApplicationSetting.Show()
        frmApplicationSetting.BringToFront()
        Exit Sub

[ReadOnly]:
        frmApplicationSetting.Show()
        frmApplicationSetting.BringToFront()
        frmApplicationSetting.btnOk.Enabled = False
        frmApplicationSetting.btnCreateDatabaseList.Enabled = False
        frmApplicationSetting.btnBrowse.Enabled = False
        frmApplicationSetting.txtSharedPath.ReadOnly = True
        Exit Sub

    End Sub
    ''' <summary>
    ''' Has no Handles clause, and both labels only exit. Apart from the No and empty messages, the
    ''' handler opens nothing.
    ''' </summary>
    Private Sub LicenseProductToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (blnEnablePasswordSecurity = True) And strAccessLevel <> "Admin" Then
            Dim strReturn As String = ""
            strReturn = GetModulePermission("License Product Details")
            If strReturn = "Yes" Then
            ElseIf strReturn = "No" Then
                MsgBox("You don't have permission for License Product Details. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strReturn = "" Then
                MsgBox("You don't have permission for License Product Details. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strReturn = "Read Only" Then
                GoTo [ReadOnly]
            Else

            End If
        Else
            GoTo Permission

        End If
Permission:
        Exit Sub

[ReadOnly]:
        Exit Sub

    End Sub
    Private Sub RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenewalRequestDetailsDownloadLicenseFileToolStripMenuItem.Click
        ' ShowDialog blocks until the dialog closes, so BringToFront runs only after that.
        frmRenewalDetails.ShowDialog()
        frmRenewalDetails.BringToFront()
    End Sub

    Private Sub AboutTaxProETDSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutTaxProETDSToolStripMenuItem.Click
        ' Opens modally like the renewal dialog, so BringToFront takes effect only once the dialog
        ' has closed.
        frmAboutBox.ShowDialog()
        frmAboutBox.BringToFront()
    End Sub

    Private Sub TaxProBranchesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaxProBranchesToolStripMenuItem.Click
        On Error Resume Next
        ' Passes the address to Explorer, which opens it with the default handler. On Error Resume
        ' Next suppresses any failure to start the process.
        Shell("explorer http://products.vendor.example/TaxPro/ContactUs.aspx", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub WhatsNewInFVUFVUChangesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatsNewInFVUFVUChangesToolStripMenuItem.Click
        On Error Resume Next
        ' Works like the contact link: Explorer opens the document and any error while starting it
        ' is ignored.
        Shell("explorer   https://products.vendor.example/Temp/New%20FVU%20Features.pdf", AppWinStyle.MaximizedFocus)


    End Sub

    Private Sub WhatsNewInNewVersionNewEnhancementsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhatsNewInNewVersionNewEnhancementsToolStripMenuItem.Click
        On Error Resume Next
        ' Works the same way: the update notes open through Explorer and launch errors are
        ' suppressed.
        Shell("explorer http://products.vendor.example/Updates/TaxPro%20e-TDS%202015%20Updates.pdf", AppWinStyle.MaximizedFocus)


    End Sub

    Private Sub DownloadLatestTDSExcelTemplateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadLatestTDSExcelTemplateToolStripMenuItem.Click

        On Error Resume Next
        ' Hands the template archive address to Explorer for download and ignores any error while
        ' starting Explorer.
        Shell("explorer https://products.vendor.example/Temp/TDSTemplatesTY2026.zip", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub BackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupToolStripMenuItem.Click
        ' Yes closes the connection, starts the helper with the BackUp argument if the file
        ' exists, and ends the process. No leaves the application running. Unlike Exit, this
        ' handler checks no module permission.
        If MsgBox("You need to close TaxPro e-TDS Software before starting Backup & Restore Utility.Click Yes to close application Or No to run  backup at later time.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            cnTPTDS.Close()
            If System.IO.File.Exists(Application.StartupPath & "\VelteLor.exe") = True Then
                Shell(Application.StartupPath & "\VelteLor.exe BackUp", AppWinStyle.NormalFocus)
            End If
            End
        Else
            Exit Sub
        End If
    End Sub

    Private Sub TANFormToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Form15GOldToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

End Class
