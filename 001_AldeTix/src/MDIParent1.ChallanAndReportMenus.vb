' Menu click handlers for the MDI parent window that open the report, return, certificate, challan
' and SFT forms for the current assessee. Most handlers follow one pattern. When password security
' is on and the user is not "Admin", GetModulePermission is asked about a named module, and its
' answer decides whether the form is refused, opened normally, or opened with its action buttons
' disabled. These handlers read shared state in blnEnablePasswordSecurity, strAccessLevel and
' lnAssesseeNo, and the report and 27Q handlers also read controls on frmAssesseeIndex, so the
' values chosen there at click time are what reach the opened form. Some handlers reuse a form's
' default instance, while others create a new form on every click.
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the 3CD TDS report, using the MySQL variant form when blnIsMySql is True and the other
    ''' form otherwise; both branches apply the same permission rules. Neither branch sets MdiParent
    ''' here, and both use the forms' default instances, so a repeated click brings the same window
    ''' forward instead of opening another.
    ''' </summary>
    Private Sub TDSReportFor3CDToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles TDSReportFor3CDToolStripMenuItem7.Click

        If blnIsMySql = False Then

            ' Permission is looked up only for non-Admin users while security is enabled; Admin
            ' users, and everyone when security is off, reach the outer Else and get full access.
            If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
                Dim strPermi As String = ""
                strPermi = GetModulePermission("Report")

                ' The permission string is tested four ways: "Yes" opens fully, "No" or an empty
                ' string refuses, "Read Only" opens with export and print disabled, and any other
                ' value falls to the final Else and opens fully, so a returned "Partial" would
                ' behave exactly like "Yes".
                If strPermi = "Yes" Then
                    frmTDSReportFor3CD.lblAssesseeNo.Text = lnAssesseeNo
                    ' The financial year is copied from the current selection on frmAssesseeIndex,
                    ' so the report gets whichever year is chosen there at the moment of the
                    ' click.
                    frmTDSReportFor3CD.lblFY.Text = frmAssesseeIndex.cboFY.Text
                    frmTDSReportFor3CD.Show()
                    frmTDSReportFor3CD.BringToFront()
                ElseIf strPermi = "No" Or strPermi = "" Then
                    ' An empty result from GetModulePermission is refused just like "No", and Exit
                    ' Sub leaves the form unopened.
                    MsgBox("You don't have permission for Report. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strPermi = "Read Only" Then
                    frmTDSReportFor3CD.lblAssesseeNo.Text = lnAssesseeNo
                    frmTDSReportFor3CD.lblFY.Text = frmAssesseeIndex.cboFY.Text
                    frmTDSReportFor3CD.Show()
                    frmTDSReportFor3CD.BringToFront()
                    ' The buttons are disabled after Show, so these settings override anything the
                    ' form's Load handler, which runs during the first Show, assigns to them;
                    ' because the default instance is reused, they keep this state on that
                    ' instance for later opens.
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
            ' Same permission flow as the branch above, but every path targets the MySQL report
            ' form instead.
            If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
                Dim strPermi As String = ""
                strPermi = GetModulePermission("Report")

                If strPermi = "Yes" Then
                    frmTDSReportFor3CDMySQL.lblAssesseeNo.Text = lnAssesseeNo
                    frmTDSReportFor3CDMySQL.lblFY.Text = frmAssesseeIndex.cboFY.Text
                    frmTDSReportFor3CDMySQL.Show()
                    frmTDSReportFor3CDMySQL.BringToFront()
                ElseIf strPermi = "No" Or strPermi = "" Then
                    MsgBox("You don't have permission for Report. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf strPermi = "Read Only" Then
                    frmTDSReportFor3CDMySQL.lblAssesseeNo.Text = lnAssesseeNo
                    frmTDSReportFor3CDMySQL.lblFY.Text = frmAssesseeIndex.cboFY.Text
                    frmTDSReportFor3CDMySQL.Show()
                    frmTDSReportFor3CDMySQL.BringToFront()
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

        End If


    End Sub

    'Form 24Q - New 
    Sub Form24QNewFY201819ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles Form24Q_138NewFY201819ToolStripMenuItem7.Click

        ' Delegates to frmAssesseeIndex with the fixed arguments "Q1" and "Original"; this handler
        ' itself makes no permission lookup.
        frmAssesseeIndex.EnableSalaryTDSForm24Q("Q1", "Original")

    End Sub

    'Form 16 for FY 2018-19
    Sub Form16FY1819ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles Form16FY1819ToolStripMenuItem7.Click

        ' Uses the "Certificate" module permission. Each path that opens the form creates a new
        ' frmForm130_16, so every click opens a separate child window inside this MDI parent.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermi As String = ""
            strPermi = GetModulePermission("Certificate")

            If strPermi = "Yes" Then
                Dim frmSalaryCert16 As New frmForm130_16
                frmSalaryCert16.MdiParent = Me
                frmSalaryCert16.lblAssesseeNo.Text = lnAssesseeNo
                frmSalaryCert16.Show()
                frmSalaryCert16.BringToFront()
            ElseIf strPermi = "No" Or strPermi = "" Then
                MsgBox("You don't have permission for TDS/TCS Certificate. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermi = "Read Only" Then
                Dim frmSalaryCert16 As New frmForm130_16
                frmSalaryCert16.MdiParent = Me
                frmSalaryCert16.lblAssesseeNo.Text = lnAssesseeNo
                frmSalaryCert16.Show()
                frmSalaryCert16.BringToFront()
                ' Read-only mode disables the eight action buttons listed here, including
                ' generate, export, preview, save and both delete buttons, after the form is
                ' already shown.
                frmSalaryCert16.btnAutoFillReceiptNo.Enabled = False
                frmSalaryCert16.btnDeleteAll.Enabled = False
                frmSalaryCert16.btnDeleteSelected.Enabled = False
                frmSalaryCert16.btnExportCertificate.Enabled = False
                frmSalaryCert16.btnGenerateCertificate.Enabled = False
                frmSalaryCert16.btnNew.Enabled = False
                frmSalaryCert16.btnPreview.Enabled = False
                frmSalaryCert16.btnSave.Enabled = False
            Else
                Dim frmSalaryCert16 As New frmForm130_16
                frmSalaryCert16.MdiParent = Me
                frmSalaryCert16.lblAssesseeNo.Text = lnAssesseeNo
                frmSalaryCert16.Show()
                frmSalaryCert16.BringToFront()
            End If
        Else
            Dim frmSalaryCert16 As New frmForm130_16
            frmSalaryCert16.MdiParent = Me
            frmSalaryCert16.lblAssesseeNo.Text = lnAssesseeNo
            frmSalaryCert16.Show()
            frmSalaryCert16.BringToFront()
        End If

    End Sub

    Private Sub Form36NewToolStripMenuItem7_Click(sender As Object, e As EventArgs)

        'Form 36
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermi As String = ""
            strPermi = GetModulePermission("Other Form")
        End If

    End Sub

    Private Sub ToolStripMenuItem7_Click_2(sender As Object, e As EventArgs)

    End Sub

    'Bank Challan Entry
    Private Sub Challan280ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChallansToolStripMenuItem.Click

        ' Both challan handlers check the same "Challan(s) / Challan Register" module, so one
        ' permission setting governs the 280 and 281 forms alike.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermi As String = ""
            strPermi = GetModulePermission("Challan(s) / Challan Register")

            If strPermi = "Yes" Then
                ' MdiParent is set before Show on every path, so the default instance
                ' frmChallan280 always opens as a child of this window.
                frmChallan280.MdiParent = Me

                frmChallan280.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan280.Show()
                frmChallan280.BringToFront()

            ElseIf strPermi = "No" Or strPermi = "" Then
                MsgBox("You don't have permission for Challan(s) / Challan Register. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermi = "Read Only" Then
                frmChallan280.MdiParent = Me
                frmChallan280.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan280.Show()
                frmChallan280.BringToFront()
                ' In read-only mode nine buttons are disabled, covering the bank master, delete,
                ' new, both e-payment buttons, preview, print, cheque printing and refresh.
                frmChallan280.btnBankMaster.Enabled = False
                frmChallan280.btnDelete.Enabled = False
                frmChallan280.btnEPayment.Enabled = False
                frmChallan280.btnEPaymentWeb.Enabled = False
                frmChallan280.btnNew.Enabled = False
                frmChallan280.btnPreview.Enabled = False
                frmChallan280.btnPrint.Enabled = False
                frmChallan280.btnPrintCheque.Enabled = False
                frmChallan280.btnRefresh.Enabled = False
            Else
                frmChallan280.MdiParent = Me
                frmChallan280.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan280.Show()
                frmChallan280.BringToFront()

            End If
        Else
            frmChallan280.MdiParent = Me

            frmChallan280.lblAssesseeNo.Text = lnAssesseeNo
            frmChallan280.Show()
            frmChallan280.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the Challan 280 handler against the default instance frmChallan281; its read-only
    ''' list disables btnEPaymentWeb but has no btnEPayment entry.
    ''' </summary>
    Private Sub Challan281ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles Challan281ToolStripMenuItem1.Click

        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermi As String = ""
            strPermi = GetModulePermission("Challan(s) / Challan Register")

            If strPermi = "Yes" Then
                frmChallan281.MdiParent = Me


                frmChallan281.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan281.Show()
                frmChallan281.BringToFront()
            ElseIf strPermi = "No" Or strPermi = "" Then
                MsgBox("You don't have permission for Challan(s) / Challan Register. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermi = "Read Only" Then
                frmChallan281.MdiParent = Me


                frmChallan281.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan281.Show()
                frmChallan281.BringToFront()
                frmChallan281.btnBankMaster.Enabled = False
                frmChallan281.btnDelete.Enabled = False
                frmChallan281.btnEPaymentWeb.Enabled = False
                frmChallan281.btnNew.Enabled = False
                frmChallan281.btnPreview.Enabled = False
                frmChallan281.btnPrint.Enabled = False
                frmChallan281.btnPrintCheque.Enabled = False
                frmChallan281.btnRefresh.Enabled = False
            Else
                frmChallan281.MdiParent = Me


                frmChallan281.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan281.Show()
                frmChallan281.BringToFront()
            End If
        Else
            frmChallan281.MdiParent = Me


            frmChallan281.lblAssesseeNo.Text = lnAssesseeNo
            frmChallan281.Show()
            frmChallan281.BringToFront()
        End If

    End Sub


    'Sub-Menu Form 61A under main menu SFT
    Private Sub mnuSFTAIRReturnFY201617_Click(sender As Object, e As EventArgs) Handles mnuSFTAIRReturnFY201617.Click

        ' Checks the "AIR Return" module permission; the opening paths create a fresh
        ' frmForm61ANew for each click and attach it as an MDI child.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermi As String = ""
            strPermi = GetModulePermission("AIR Return")

            If strPermi = "Yes" Then
                'Form 61A - AIR Return
                Dim frmAIRForm As New frmForm61ANew
                frmAIRForm.MdiParent = Me
                frmAIRForm.lblAssesseeNo.Text = lnAssesseeNo
                frmAIRForm.Show()
                frmAIRForm.BringToFront()
            ElseIf strPermi = "No" Or strPermi = "" Then
                MsgBox("You don't have permission for AIR Return Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermi = "Read Only" Then
                Dim frmAIRForm As New frmForm61ANew

On Error Resume Next

            Else
                Dim frmAIRForm As New frmForm61ANew
                frmAIRForm.MdiParent = Me
                frmAIRForm.lblAssesseeNo.Text = lnAssesseeNo
                frmAIRForm.Show()
                frmAIRForm.BringToFront()
            End If
        Else
            'Form 61A - AIR Return
            Dim frmAIRForm As New frmForm61ANew
            frmAIRForm.MdiParent = Me
            frmAIRForm.lblAssesseeNo.Text = lnAssesseeNo
            frmAIRForm.Show()
            frmAIRForm.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Shows the default instance of the interest and dividend form directly, with no permission
    ''' lookup, no MdiParent and no assessee number set by this handler.
    ''' </summary>
    Private Sub mnuSFTInt_Div_Click(sender As Object, e As EventArgs) Handles mnuSFTInt_Div.Click

        'Form 61A Interest and Dividend

        frmForm61AIntDiv.Show()
        frmForm61AIntDiv.BringToFront()


    End Sub

    'Form 61A Login
    Private Sub mnuSFTLogin_Click(sender As Object, e As EventArgs) Handles mnuSFTLogin.Click

        ' Like the interest and dividend handler, this opens the login form's default instance
        ' with no permission lookup.
        frmForm61ALogin.Show()
        frmForm61ALogin.BringToFront()


    End Sub

    ''' <summary>
    ''' Uses the "27Q" module permission and creates a new frmForm144_27Q per click. Besides the
    ''' assessee number, each opened form also receives lblOldAssesseeNo copied from
    ''' frmAssesseeIndex.
    ''' </summary>
    Private Sub Form27Q_144ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form27Q_144ToolStripMenuItem.Click

        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermi As String = ""
            strPermi = GetModulePermission("27Q")

            If strPermi = "Yes" Then
                Dim frm27Q As New frmForm144_27Q


                frm27Q.MdiParent = Me
                frm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                frm27Q.Show()
                frm27Q.BringToFront()
            ElseIf strPermi = "No" Or strPermi = "" Then
                MsgBox("You don't have permission for Form 27Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strPermi = "Read Only" Then
                Dim frm27Q As New frmForm144_27Q
                frm27Q.MdiParent = Me
                frm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                frm27Q.Show()
                frm27Q.BringToFront()
                frm27Q.btnDownloadChallan.Enabled = False
                frm27Q.btnImportTextFile.Enabled = False
                frm27Q.btnSave.Enabled = False
                frm27Q.btnVerifyChallan.Enabled = False
                ' The FarPoint Spread challan sheet is switched to its ReadOnly operation mode, so
                ' cells cannot be edited while the grid stays visible.
                frm27Q.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
' From this statement to the end of the method, a runtime error on any line is skipped and
' execution continues with the next line, so a failure while clearing the grid's context menu does
' not reach the user.
On Error Resume Next
                ' Clearing the context menu removes the grid's right-click commands in read-only
                ' mode.
                frm27Q.sprChallan.ContextMenu = Nothing

            Else
                Dim frm27Q As New frmForm144_27Q
                frm27Q.MdiParent = Me
                frm27Q.lblAssesseeNo.Text = lnAssesseeNo
                frm27Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                frm27Q.Show()
                frm27Q.BringToFront()
            End If

        Else
            Dim frm27Q As New frmForm144_27Q
            frm27Q.MdiParent = Me
            frm27Q.lblAssesseeNo.Text = lnAssesseeNo
            frm27Q.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
            frm27Q.Show()
            frm27Q.BringToFront()
        End If

    End Sub

End Class
