' Opens the Form 24Q, 26Q and 27Q child windows inside this MDI parent, and gates each one by a
' per-module permission. Each click handler first checks whether password security is on and the
' user is not Admin, and only then asks GetModulePermission for the module code and branches on
' the text it returns. "Yes" and unrecognised values open the window normally, and "No" or an
' empty result shows a message instead. "Read Only" opens the window and then disables its action
' buttons and locks its grids. Every opening path copies the current assessee number, and the old
' assessee number from frmAssesseeIndex, into labels on the child before showing it.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports MySql.Data.MySqlClient
Imports Microsoft.Win32

Partial Public Class MDIParent1
    Inherits Form

    ''' <summary>
    ''' Form 24Q has two window variants, chosen by blnForm24QSalAddColumnNotApplicable: True opens
    ''' frmForm24QNew and False opens frmForm24Q. Both are reached through their default instances,
    ''' so a second click while the window is open reuses that same instance instead of creating
    ''' another one, unlike the 26Q and 27Q handlers below.
    ''' </summary>
    Public Sub Form24QToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form24QToolStripMenuItem.Click
        ' The permission lookup runs only when security is enabled and the user is not Admin. For
        ' example, with blnEnablePasswordSecurity False, or with strAccessLevel equal to "Admin",
        ' the test is False and control drops to the outer Else, which opens the form with full
        ' access.
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' The module code "24Q" selects which permission is read. The result is compared as
            ' exact text, so only "Yes", "No", "" and "Read Only" have their own branches, and any
            ' other value falls to the last Else, which grants full access.
            strModulePermission = GetModulePermission("24Q")
            If strModulePermission = "Yes" Then

                If blnForm24QSalAddColumnNotApplicable = True Then
                    ' MdiParent is set before Show so the window opens inside this parent rather
                    ' than as a separate top-level window.
                    frmForm24QNew.MdiParent = Me
                    ' The assessee identity reaches the child only through these two label
                    ' captions; lnAssesseeNo is converted to text on assignment, and the old
                    ' number is copied from frmAssesseeIndex's label as it reads at this moment.
                    frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24QNew.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                    frmForm24QNew.Show()
                    ' Setting SelectedIndex to 0 throws if cboPANList has no items. The list is
                    ' filled in Load, so the first entry is selected after Show.
                    frmForm24QNew.cboPANList.SelectedIndex = 0
                    ' BringToFront after Show raises a reused default instance above the other MDI
                    ' children when it was already open behind them.
                    frmForm24QNew.BringToFront()
                Else
                    ' frmForm24Q gets the same setup as the New variant, in the same order; both
                    ' blocks must stay in step when the child needs another value before Show.
                    frmForm24Q.MdiParent = Me
                    frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                    frmForm24Q.Show()
                    frmForm24Q.cboPANList.SelectedIndex = 0
                    frmForm24Q.BringToFront()
                End If
            ElseIf strModulePermission = "No" OrElse strModulePermission = "" Then
                ' No permission and an empty permission are handled alike: a message is shown and
                ' the form is neither configured nor shown.
                MsgBox("You don't have permission for Form 24Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then
                ' Read Only opens the same variant that full access would, then strips it down.
                ' The restrictions are applied after Show, so the form has already loaded when
                ' they are set.
                If blnForm24QSalAddColumnNotApplicable = True Then
                    frmForm24QNew.MdiParent = Me
                    frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24QNew.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                    frmForm24QNew.Show()
                    frmForm24QNew.cboPANList.SelectedIndex = 0
                    frmForm24QNew.BringToFront()


                    ' Disabling these buttons removes the form's calculation, import, export,
                    ' download, verification, validation, preview and print actions for this user.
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


                    ' Setting each sheet's OperationMode to ReadOnly stops cell editing in the
                    ' challan, TDS and salary grids. Clearing ContextMenu removes their
                    ' right-click menus, so grid actions cannot be reached that way either.
                    frmForm24QNew.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm24QNew.sprChallan.ContextMenu = Nothing
                    frmForm24QNew.sprTDS.ContextMenu = Nothing
                    frmForm24QNew.sprSalary.ContextMenu = Nothing
                    frmForm24QNew.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm24QNew.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly


                Else
                    ' This is the same read-only treatment as above, applied to the frmForm24Q
                    ' variant used when blnForm24QSalAddColumnNotApplicable is False.
                    frmForm24Q.MdiParent = Me
                    frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                    frmForm24Q.Show()
                    frmForm24Q.cboPANList.SelectedIndex = 0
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
                    frmForm24Q.sprChallan.ContextMenu = Nothing
                    frmForm24Q.sprTDS.ContextMenu = Nothing
                    frmForm24Q.sprSalary.ContextMenu = Nothing
                    frmForm24Q.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm24Q.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                End If

            Else
                ' This branch is reached when the permission text is none of the recognised
                ' values, and it opens the form with full access, exactly as "Yes" does.
                If blnForm24QSalAddColumnNotApplicable = True Then
                    frmForm24QNew.MdiParent = Me
                    frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24QNew.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                    frmForm24QNew.Show()
                    frmForm24QNew.cboPANList.SelectedIndex = 0
                    frmForm24QNew.BringToFront()
                Else
                    frmForm24Q.MdiParent = Me
                    frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm24Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                    frmForm24Q.Show()
                    frmForm24Q.cboPANList.SelectedIndex = 0
                    frmForm24Q.BringToFront()
                End If

            End If
        Else
            ' When security is off or the user is Admin, the chosen 24Q window opens with no
            ' restrictions.
            If blnForm24QSalAddColumnNotApplicable = True Then
                frmForm24QNew.MdiParent = Me
                frmForm24QNew.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24QNew.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                frmForm24QNew.Show()
                frmForm24QNew.cboPANList.SelectedIndex = 0
                frmForm24QNew.BringToFront()
            Else
                frmForm24Q.MdiParent = Me
                frmForm24Q.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                frmForm24Q.Show()
                frmForm24Q.cboPANList.SelectedIndex = 0
                frmForm24Q.BringToFront()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Form 26Q has a single window type, and every opening path creates a New frmForm26Q. Each
    ''' click therefore adds another independent child window with its own state instead of
    ''' refocusing an existing one.
    ''' </summary>
    Public Sub Form26QToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form26QToolStripMenuItem.Click
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("26Q")
            If strModulePermission = "Yes" Then

                ' The local variable goes out of scope at End Sub, but the form stays alive as an
                ' open MDI child of this parent until the user closes it.
                Dim obfrmForm26Q As New frmForm26Q
                obfrmForm26Q.MdiParent = Me
                obfrmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
                obfrmForm26Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                obfrmForm26Q.Show()
                obfrmForm26Q.BringToFront()

            ElseIf strModulePermission = "No" OrElse strModulePermission = "" Then
                ' The message names the module so the user knows which permission to request; no
                ' form object is created on this branch.
                MsgBox("You don't have permission for Form 26Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub

            ElseIf strModulePermission = "Read Only" Then
                ' On the Read Only path the window is shown first. Then thirty buttons, btnSave
                ' among them, are disabled, and both grids are made read-only.
                Dim obfrmForm26Q As New frmForm26Q
                obfrmForm26Q.MdiParent = Me
                obfrmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
                obfrmForm26Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                obfrmForm26Q.Show()
                obfrmForm26Q.BringToFront()

                obfrmForm26Q.btnCalculateInterest.Enabled = False
                obfrmForm26Q.btnCalculateInterest2.Enabled = False
                obfrmForm26Q.btnCopyAddress.Enabled = False
                obfrmForm26Q.btnDeducteeMaster.Enabled = False
                obfrmForm26Q.btnDownloadChallan.Enabled = False
                obfrmForm26Q.btnDownloadChallanIE.Enabled = False
                obfrmForm26Q.btnDownloadConsolidateFile.Enabled = False
                obfrmForm26Q.btnDummyEntry.Enabled = False
                obfrmForm26Q.btnETDS.Enabled = False
                obfrmForm26Q.btnExportChallanExcel.Enabled = False
                obfrmForm26Q.btnExportInterest.Enabled = False
                obfrmForm26Q.btnExportTDSExcel.Enabled = False
                obfrmForm26Q.btnFillFromChallan.Enabled = False
                obfrmForm26Q.btnFillFromMaster.Enabled = False
                obfrmForm26Q.btnForm27A.Enabled = False
                obfrmForm26Q.btnImportChallanExcel.Enabled = False
                obfrmForm26Q.btnImportTDSExcel.Enabled = False
                obfrmForm26Q.btnImportTextFile.Enabled = False
                obfrmForm26Q.btnOpenError.Enabled = False
                obfrmForm26Q.btnPreview.Enabled = False
                obfrmForm26Q.btnPreviewPrintChallan.Enabled = False
                obfrmForm26Q.btnPreviewPrintInterest.Enabled = False
                obfrmForm26Q.btnPreviewTDS.Enabled = False
                obfrmForm26Q.btnPrint.Enabled = False
                obfrmForm26Q.btnRefreshTotal.Enabled = False
                obfrmForm26Q.btnSave.Enabled = False
                obfrmForm26Q.btnTDSRemoveSplChar.Enabled = False
                obfrmForm26Q.btnValidateData.Enabled = False
                obfrmForm26Q.btnVerifyChallan.Enabled = False
                obfrmForm26Q.btnVerifyPAN.Enabled = False

                ' The grids are locked before On Error Resume Next, so a failure here still raises
                ' normally; only the two context menu lines below run with errors ignored.
                obfrmForm26Q.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                obfrmForm26Q.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                ' From here to End Sub any runtime error is skipped and execution continues with
                ' the next statement. If clearing either ContextMenu throws, the handler still
                ' finishes without a message.
                On Error Resume Next
                obfrmForm26Q.sprChallan.ContextMenu = Nothing
                obfrmForm26Q.sprTDS.ContextMenu = Nothing
            Else
                ' Unrecognised permission text opens a full-access window, the same as "Yes".
                Dim obfrmForm26Q As New frmForm26Q
                obfrmForm26Q.MdiParent = Me
                obfrmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
                obfrmForm26Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                obfrmForm26Q.Show()
                obfrmForm26Q.BringToFront()
            End If
        Else

            ' When security is off or the user is Admin, a new full-access 26Q window opens on
            ' every click.
            Dim obfrmForm26Q As New frmForm26Q
            obfrmForm26Q.MdiParent = Me
            obfrmForm26Q.lblAssesseeNo.Text = lnAssesseeNo
            obfrmForm26Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
            obfrmForm26Q.Show()
            obfrmForm26Q.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens the frmTDSOptions default instance as an MDI child with no permission check, so every
    ''' user can reach it, and repeated clicks bring the same open window to the front.
    ''' </summary>
    Private Sub DoNotUseFVUJarFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DoNotUseFVUJarFileToolStripMenuItem.Click
        frmTDSOptions.MdiParent = Me
        frmTDSOptions.Show()
        frmTDSOptions.BringToFront()
    End Sub


    ''' <summary>
    ''' Form 27Q follows the same permission pattern as 26Q, with the module code "27Q", its own
    ''' denial message and a new frmForm27Q for each click.
    ''' </summary>
    Private Sub Form27QToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form27QToolStripMenuItem.Click
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("27Q")
            If strModulePermission = "Yes" Then

                Dim obfrmForm27Q As New frmForm27Q
                obfrmForm27Q.MdiParent = Me
                obfrmForm27Q.lblAssesseeNo.Text = lnAssesseeNo
                obfrmForm27Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                obfrmForm27Q.Show()
                obfrmForm27Q.BringToFront()

            ElseIf strModulePermission = "No" OrElse strModulePermission = "" Then
                MsgBox("You don't have permission for Form 27Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strModulePermission = "Read Only" Then

                ' On the Read Only path the window is shown first, then the same thirty actions
                ' listed for 26Q are disabled and the challan and TDS grids are locked.
                Dim obfrmForm27Q As New frmForm27Q
                obfrmForm27Q.MdiParent = Me
                obfrmForm27Q.lblAssesseeNo.Text = lnAssesseeNo
                obfrmForm27Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                obfrmForm27Q.Show()
                obfrmForm27Q.BringToFront()

                obfrmForm27Q.btnCalculateInterest.Enabled = False
                obfrmForm27Q.btnCalculateInterest2.Enabled = False
                obfrmForm27Q.btnCopyAddress.Enabled = False
                obfrmForm27Q.btnDeducteeMaster.Enabled = False
                obfrmForm27Q.btnDownloadChallan.Enabled = False
                obfrmForm27Q.btnDownloadChallanIE.Enabled = False
                obfrmForm27Q.btnDownloadConsolidateFile.Enabled = False
                obfrmForm27Q.btnDummyEntry.Enabled = False
                obfrmForm27Q.btnETDS.Enabled = False
                obfrmForm27Q.btnExportChallanExcel.Enabled = False
                obfrmForm27Q.btnExportInterest.Enabled = False
                obfrmForm27Q.btnExportTDSExcel.Enabled = False
                obfrmForm27Q.btnFillFromChallan.Enabled = False
                obfrmForm27Q.btnFillFromMaster.Enabled = False
                obfrmForm27Q.btnForm27A.Enabled = False
                obfrmForm27Q.btnImportChallanExcel.Enabled = False
                obfrmForm27Q.btnImportTDSExcel.Enabled = False
                obfrmForm27Q.btnImportTextFile.Enabled = False
                obfrmForm27Q.btnOpenError.Enabled = False
                obfrmForm27Q.btnPreview.Enabled = False
                obfrmForm27Q.btnPreviewPrintChallan.Enabled = False
                obfrmForm27Q.btnPreviewPrintInterest.Enabled = False
                obfrmForm27Q.btnPreviewTDS.Enabled = False
                obfrmForm27Q.btnPrint.Enabled = False
                obfrmForm27Q.btnRefreshTotal.Enabled = False
                obfrmForm27Q.btnSave.Enabled = False
                obfrmForm27Q.btnTDSRemoveSplChar.Enabled = False
                obfrmForm27Q.btnValidateData.Enabled = False
                obfrmForm27Q.btnVerifyChallan.Enabled = False
                obfrmForm27Q.btnVerifyPAN.Enabled = False

                obfrmForm27Q.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                obfrmForm27Q.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                ' As in the 26Q handler, errors are ignored only for the two remaining context
                ' menu assignments, after the grids are already read-only.
                On Error Resume Next
                obfrmForm27Q.sprChallan.ContextMenu = Nothing
                obfrmForm27Q.sprTDS.ContextMenu = Nothing

            Else
                ' Permission text outside the recognised values opens a full-access 27Q window.
                Dim obfrmForm27Q As New frmForm27Q
                obfrmForm27Q.MdiParent = Me
                obfrmForm27Q.lblAssesseeNo.Text = lnAssesseeNo
                obfrmForm27Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                obfrmForm27Q.Show()
                obfrmForm27Q.BringToFront()
            End If
        Else

            ' When security is off or the user is Admin, each click opens another unrestricted 27Q
            ' window.
            Dim obfrmForm27Q As New frmForm27Q
            obfrmForm27Q.MdiParent = Me
            obfrmForm27Q.lblAssesseeNo.Text = lnAssesseeNo
            obfrmForm27Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
            obfrmForm27Q.Show()
            obfrmForm27Q.BringToFront()
        End If
    End Sub
End Class
