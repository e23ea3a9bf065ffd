' Menu handlers on the MDI main window open child windows for the current assessee: Form 24Q, Form
' 16, Form 16 from TRACES, Form 36, Form 15CC and challans 280 and 281. Most handlers follow one
' pattern. If password security is on and the user is not "Admin", GetModulePermission returns a
' level for a module name. "Yes" opens the form fully, "No" or an empty result shows a message and
' stops, "Read Only" opens it and then switches off its action controls, and any other value falls
' through to a full open. Each open makes this window the child's MdiParent and writes
' lnAssesseeNo into the child's lblAssesseeNo before Show. The Form 15CC handler skips the
' permission step entirely.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports Newtonsoft.Json.Linq
Imports System.ServiceModel.Security
Imports Newtonsoft.Json
Imports RestSharp

Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports HtmlAgilityPack
Imports System.ComponentModel
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports System.IO.Compression
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

#Region "24Q"

    ''' <summary>
    ''' Two gates run in order: first the financial year chosen in frmAssesseeIndex, then the module
    ''' permission. The four branches that open the form repeat the same sequence of MdiParent,
    ''' labels, Show, PAN selection and BringToFront.
    ''' </summary>
    Public Sub Form24QNewFY201819ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form24QNewFY201819ToolStripMenuItem7.Click


        ' The year is compared as text, character by character, not as a date. "2016-2017" and
        ' "2017-2018" are less than or equal to "2017-2018" and are refused, while "2018-2019"
        ' sorts after it and passes. An empty selection is also less than any non-empty string, so
        ' it is refused as well.
        If frmAssesseeIndex.cboFY.Text <= "2017-2018" Then
            MsgBox("This form is only applicable from F.Y. 2018-2019 onwards")
            Return
        End If


        ' This stays "" when security is off or the user is Admin, because the lookup only runs
        ' inside the first branch.
        Dim strSecurityLevel As String = ""


        ' If security is disabled or the user is "Admin", no lookup happens and the final Else
        ' opens the form with every control enabled. "And" evaluates both operands here; this
        ' changes nothing, since both are plain variable tests.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            ' The If chain below tests the returned level for exact text. Only "No" and "" deny
            ' access and only "Read Only" restricts it, so any other returned text ends in the
            ' full-access Else.
            strSecurityLevel = GetModulePermission("24Q")

            If strSecurityLevel = "Yes" Then

                ' The assessee number and the old assessee number go into the child's labels
                ' before Show, so they are already set by the time the form loads and is
                ' displayed.
                frmForm24QFY201819New.MdiParent = Me
                frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24QFY201819New.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                frmForm24QFY201819New.Show()
                ' Selecting index 0 requires cboPANList to hold at least one item. The list is
                ' filled in Load, so the item is selected after Show().
                frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                frmForm24QFY201819New.BringToFront()
            ElseIf strSecurityLevel = "No" Or strSecurityLevel = "" Then

                MsgBox("You don't have permission for Form 24Q. Contact your Admin User of e-TDS Software", vbInformation)
                Return

            ElseIf strSecurityLevel = "Read Only" Then
                ' In read-only mode the form is shown first and restricted afterwards. Show has
                ' already raised Load, so the Enabled and OperationMode values set below are the
                ' ones the user ends up with.
                frmForm24QFY201819New.MdiParent = Me
                frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24QFY201819New.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                frmForm24QFY201819New.Show()
                frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                frmForm24QFY201819New.BringToFront()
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
                ' Setting OperationMode to ReadOnly stops cell editing in the challan, TDS and
                ' salary sheets. Setting each spread's ContextMenu to Nothing removes its
                ' right-click menu, so those actions can no longer be reached from the grid
                ' either.
                frmForm24QFY201819New.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                frmForm24QFY201819New.sprChallan.ContextMenu = Nothing
                frmForm24QFY201819New.sprTDS.ContextMenu = Nothing
                frmForm24QFY201819New.sprSalary.ContextMenu = Nothing
                frmForm24QFY201819New.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                frmForm24QFY201819New.sprSalary_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
            Else
                ' Reached for any level other than "Yes", "No", "" or "Read Only"; it opens
                ' exactly as the "Yes" branch does.
                frmForm24QFY201819New.MdiParent = Me
                frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm24QFY201819New.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
                frmForm24QFY201819New.Show()
                frmForm24QFY201819New.cboPANList.SelectedIndex = 0
                frmForm24QFY201819New.BringToFront()
            End If
        Else
            ' Security is off or the user is Admin, so the form opens with no restriction.
            frmForm24QFY201819New.MdiParent = Me
            frmForm24QFY201819New.lblAssesseeNo.Text = lnAssesseeNo
            frmForm24QFY201819New.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
            frmForm24QFY201819New.Show()
            frmForm24QFY201819New.cboPANList.SelectedIndex = 0
            frmForm24QFY201819New.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' MdiParent is assigned before the permission check, so it is set even when access is then
    ''' denied and the form is never shown. The "Certificate" module level here is the same one the
    ''' TRACES certificate handler reads.
    ''' </summary>
    Public Sub Form16FY1819ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form16FY1819ToolStripMenuItem7.Click
        frmForm16FY1819.MdiParent = Me
        Dim strSecurityLevel As String = ""

        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            strSecurityLevel = GetModulePermission("Certificate")

            If strSecurityLevel = "Yes" Then
                frmForm16FY1819.lblAssesseeNo.Text = lnAssesseeNo
                frmForm16FY1819.Show()
                frmForm16FY1819.BringToFront()
            ElseIf strSecurityLevel = "No" Or strSecurityLevel = "" Then

                MsgBox("You don't have permission for TDS/TCS Certificate. Contact your Admin User of e-TDS Software", vbInformation)
                Return

            ElseIf strSecurityLevel = "Read Only" Then
                frmForm16FY1819.lblAssesseeNo.Text = lnAssesseeNo
                frmForm16FY1819.Show()
                frmForm16FY1819.BringToFront()
                ' Read-only access still opens the certificate form but disables every button that
                ' generates, saves, exports, previews or deletes certificates.
                frmForm16FY1819.btnAutoFillReceiptNo.Enabled = False
                frmForm16FY1819.btnDeleteAll.Enabled = False
                frmForm16FY1819.btnDeleteSelected.Enabled = False
                frmForm16FY1819.btnExportCertificate.Enabled = False
                frmForm16FY1819.btnGenerateCertificate.Enabled = False
                frmForm16FY1819.btnNew.Enabled = False
                frmForm16FY1819.btnPreview.Enabled = False
                frmForm16FY1819.btnSave.Enabled = False
            Else
                frmForm16FY1819.lblAssesseeNo.Text = lnAssesseeNo
                frmForm16FY1819.Show()
                frmForm16FY1819.BringToFront()
            End If
        Else
            frmForm16FY1819.lblAssesseeNo.Text = lnAssesseeNo
            frmForm16FY1819.Show()
            frmForm16FY1819.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, every opening branch here creates a new frmForm16TRACESFY1819.
    ''' Each click therefore opens another separate window instead of bringing an existing one
    ''' forward.
    ''' </summary>
    Public Sub Form16TRACESFY1819ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form16TRACESFY1819ToolStripMenuItem.Click
        Dim strSecurityLevel As String = ""

        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            strSecurityLevel = GetModulePermission("Certificate")

            If strSecurityLevel = "Yes" Then
                ' The instance lives only in this local variable; once MdiParent is set and it is
                ' shown, the MDI window holds it among its children.
                Dim frmForm16TRACESFY1819New As New frmForm16TRACESFY1819
                frmForm16TRACESFY1819New.MdiParent = Me
                frmForm16TRACESFY1819New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm16TRACESFY1819New.Show()
                frmForm16TRACESFY1819New.BringToFront()
            ElseIf strSecurityLevel = "No" Or strSecurityLevel = "" Then

                MsgBox("You don't have permission for TDS/TCS Certificate. Contact your Admin User of e-TDS Software", vbInformation)
                Return

            ElseIf strSecurityLevel = "Read Only" Then

                Dim frmForm16TRACESFY1819New As New frmForm16TRACESFY1819
                frmForm16TRACESFY1819New.MdiParent = Me
                frmForm16TRACESFY1819New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm16TRACESFY1819New.Show()
                frmForm16TRACESFY1819New.BringToFront()
                ' Restrictions are applied to the freshly created instance only, so windows opened
                ' earlier with a different level keep their own button states.
                frmForm16TRACESFY1819New.btnDeleteAll.Enabled = False
                frmForm16TRACESFY1819New.btnDeleteSelected.Enabled = False
                frmForm16TRACESFY1819New.btnExportCertificate.Enabled = False
                frmForm16TRACESFY1819New.btnFillPartBAll.Enabled = False
                frmForm16TRACESFY1819New.btnFillPartBSelected.Enabled = False
                frmForm16TRACESFY1819New.btnImportFile.Enabled = False
                frmForm16TRACESFY1819New.btnPreview.Enabled = False
                frmForm16TRACESFY1819New.btnSave.Enabled = False
            Else

                Dim frmForm16TRACESFY1819New As New frmForm16TRACESFY1819
                frmForm16TRACESFY1819New.MdiParent = Me
                frmForm16TRACESFY1819New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm16TRACESFY1819New.Show()
                frmForm16TRACESFY1819New.BringToFront()

            End If
        Else

            Dim frmForm16TRACESFY1819New As New frmForm16TRACESFY1819
            frmForm16TRACESFY1819New.MdiParent = Me
            frmForm16TRACESFY1819New.lblAssesseeNo.Text = lnAssesseeNo
            frmForm16TRACESFY1819New.Show()
            frmForm16TRACESFY1819New.BringToFront()
        End If
    End Sub

#End Region

#Region "Other Form"

    ''' <summary>
    ''' Form 36 is governed by the "Other Form" module level and follows the same four-way branch.
    ''' MdiParent is set before the check, as in the Form 16 handler.
    ''' </summary>
    Private Sub Form36NewToolStripMenuItem7_Click(sender As System.Object, e As System.EventArgs) Handles Form36NewToolStripMenuItem7.Click
        frmForm36New.MdiParent = Me
        Dim strSecurityLevel As String = ""

        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            strSecurityLevel = GetModulePermission("Other Form")

            If strSecurityLevel = "Yes" Then
                frmForm36New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm36New.Show()
                frmForm36New.BringToFront()
            ElseIf strSecurityLevel = "No" Or strSecurityLevel = "" Then

                MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", vbInformation)
                Return

            ElseIf strSecurityLevel = "Read Only" Then
                frmForm36New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm36New.Show()
                frmForm36New.BringToFront()
                ' For read-only users, only preview, print and save are disabled on this form.
                frmForm36New.btnPreview.Enabled = False
                frmForm36New.btnPrint.Enabled = False
                frmForm36New.btnSave.Enabled = False
            Else
                frmForm36New.lblAssesseeNo.Text = lnAssesseeNo
                frmForm36New.Show()
                frmForm36New.BringToFront()
            End If
        Else
            frmForm36New.lblAssesseeNo.Text = lnAssesseeNo
            frmForm36New.Show()
            frmForm36New.BringToFront()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Form 15CC opens without any permission lookup, for every user and whether or not password
    ''' security is on. Each click creates a new instance with the current assessee number.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click_2(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Dim frm15CC As New frmForm15CC

        frm15CC.MdiParent = Me
        frm15CC.lblAssesseeNo.Text = lnAssesseeNo
        frm15CC.Show()
        frm15CC.BringToFront()
    End Sub

#Region "Challan 280"

    ''' <summary>
    ''' This handler is wired to ChallansToolStripMenuItem's Click event. It reads the "Challan(s) /
    ''' Challan Register" level, which is also the level the 281 handler reads, so one setting
    ''' governs both challan forms.
    ''' </summary>
    Private Sub Challan280ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ChallansToolStripMenuItem.Click
        Dim strSecurityLevel As String = ""

        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            strSecurityLevel = GetModulePermission("Challan(s) / Challan Register")

            If strSecurityLevel = "Yes" Then
                frmChallan280.MdiParent = Me
                frmChallan280.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan280.Show()
                frmChallan280.BringToFront()
            ElseIf strSecurityLevel = "No" Or strSecurityLevel = "" Then

                MsgBox("You don't have permission for Challan(s) / Challan Register. Contact your Admin User of e-TDS Software", vbInformation)
                Return

            ElseIf strSecurityLevel = "Read Only" Then
                frmChallan280.MdiParent = Me
                frmChallan280.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan280.Show()
                frmChallan280.BringToFront()
                ' Read-only access leaves the challan form viewable but disables data entry,
                ' deletion, bank master, e-payment, printing and refresh.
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
    ''' Opens challan 281 with the same permission branches and module name as challan 280.
    ''' </summary>
    Private Sub Challan281ToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles Challan281ToolStripMenuItem1.Click
        Dim strSecurityLevel As String = ""

        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            strSecurityLevel = GetModulePermission("Challan(s) / Challan Register")

            If strSecurityLevel = "Yes" Then
                frmChallan281.MdiParent = Me
                frmChallan281.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan281.Show()
                frmChallan281.BringToFront()
            ElseIf strSecurityLevel = "No" Or strSecurityLevel = "" Then

                MsgBox("You don't have permission for Challan(s) / Challan Register. Contact your Admin User of e-TDS Software", vbInformation)
                Return

            ElseIf strSecurityLevel = "Read Only" Then
                frmChallan281.MdiParent = Me
                frmChallan281.lblAssesseeNo.Text = lnAssesseeNo
                frmChallan281.Show()
                frmChallan281.BringToFront()
                ' The 281 form's read-only list has no btnEPayment; only the web e-payment button
                ' is disabled, alongside the same entry, print and refresh buttons as for 280.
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

#End Region

End Class
