' Opens the child windows for a set of statutory forms and letters from menu clicks on the MDI
' parent. Every handler except the ITR-1 one follows the same path. It attaches the form's default
' instance to this window as an MDI child and decides access. Where the form has an assessee
' label, it copies the current assessee number into it. It then shows the form and brings it
' forward. Access is checked only when the global password-security flag is on and the global
' access level is not "Admin", and every check asks GetModulePermission for the same key, "Other
' Form", so one permission setting governs all of these forms at once; the ITR-1 handler instead
' gates on the status chosen on the assessee index form and locks several inputs before showing.
Imports FTD2XX_NET
Imports System.IO.File
Imports System.IO
Imports System.Web.Mail
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Security.AccessControl
Imports Scripting
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Math
Imports System.ComponentModel
Imports ObtaNex.GalreRen_TDS
Imports ObtaNex.mdlConnection
Imports ObtaNex.modGeneral

Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form


#Region "Menu Items subs whcih are not connected. Thier Child form is displayed directly"

    Private Sub Form10AToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Form10AToolStripMenuItem7.Click
        ' MdiParent is set before the permission check, so the form's default instance is created
        ' and attached to this window even when access is then refused; in that case it is simply
        ' never shown.
        frmForm10A.MdiParent = Me
        ' VB's And evaluates both sides. If security is off or the user is "Admin", the lookup is
        ' skipped and control falls to the Else branch, which gives full access.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' The returned text drives the Select below. "Yes" gives full access, "No" or an empty
            ' string refuses, and "Read Only" shows the form with its output buttons disabled. Any
            ' other value is treated like full access.
            strModulePermission = GetModulePermission("Other Form") 'Here ModulePermission and File menu name in DB should be same.
            Select Case strModulePermission
                Case "Yes"
                    ' The assessee number is written to the label before Show, so it is already in
                    ' place when the form's Load event runs on its first showing.
                    frmForm10A.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10A.Show()
                    frmForm10A.BringToFront()
                ' An empty string is grouped with "No", so a missing or blank permission entry
                ' refuses access rather than falling through to Case Else.
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm10A.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10A.Show()
                    frmForm10A.BringToFront()
                    ' The buttons are disabled after Show, so this final Enabled state is applied
                    ' after the form's Load has run on its first showing and overrides whatever
                    ' Load set.
                    frmForm10A.btnPreview.Enabled = False
                    frmForm10A.btnPrint.Enabled = False
                    frmForm10A.btnSave.Enabled = False
                    Exit Sub
                ' A permission value that is none of the three named strings, such as a
                ' differently spelled one, opens the form exactly as "Yes" does.
                Case Else
                    frmForm10A.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10A.Show()
                    frmForm10A.BringToFront()
                    ' Exit Sub here and in the other branches leaves only what End Select would
                    ' leave anyway, because nothing follows the If block in this handler.
                    Exit Sub
            End Select
        Else
            ' With security off or an Admin user, the steps are the same as the "Yes" case.
            frmForm10A.lblAssesseeNo.Text = lnAssesseeNo
            frmForm10A.Show()
            frmForm10A.BringToFront()
        End If
    End Sub

    Private Sub LetterOfAuthorityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LetterOfAuthorityToolStripMenuItem.Click
        ' The letter form is attached before any check, just as Form 10A is, so its default
        ' instance exists whether or not it is then shown.
        frmLetterOfAuthority.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' Because the key is shared, a user granted or refused "Other Form" gets the same
            ' answer here as for every other form in this region.
            strModulePermission = GetModulePermission("Other Form") 'Here ModulePermission and File menu name in DB should be same.
            Select Case strModulePermission
                Case "Yes"
                    frmLetterOfAuthority.lblAssesseeNo.Text = lnAssesseeNo
                    frmLetterOfAuthority.Show()
                    frmLetterOfAuthority.BringToFront()
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmLetterOfAuthority.lblAssesseeNo.Text = lnAssesseeNo
                    frmLetterOfAuthority.Show()
                    frmLetterOfAuthority.BringToFront()
                    ' Read Only leaves the form's other controls usable; only Preview, Print and
                    ' Save are turned off, and only after the window is visible.
                    frmLetterOfAuthority.btnPreview.Enabled = False
                    frmLetterOfAuthority.btnPrint.Enabled = False
                    frmLetterOfAuthority.btnSave.Enabled = False
                    Exit Sub
                Case Else
                    frmLetterOfAuthority.lblAssesseeNo.Text = lnAssesseeNo
                    frmLetterOfAuthority.Show()
                    frmLetterOfAuthority.BringToFront()
                    Exit Sub
            End Select
        Else
            frmLetterOfAuthority.lblAssesseeNo.Text = lnAssesseeNo
            frmLetterOfAuthority.Show()
            frmLetterOfAuthority.BringToFront()
        End If
    End Sub

    Private Sub FileTransferApplicationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileTransferApplicationToolStripMenuItem.Click
        ' No branch of this handler writes an assessee number into the form, unlike the other
        ' handlers in this region.
        frmFileTransferApplication.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' The same "Other Form" key is checked, so this window shares its permission with the
            ' assessee-based forms even though it takes no assessee number.
            strModulePermission = GetModulePermission("Other Form") 'Here ModulePermission and File menu name in DB should be same.
            Select Case strModulePermission
                Case "Yes"
                    frmFileTransferApplication.Show()
                    frmFileTransferApplication.BringToFront()
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmFileTransferApplication.Show()
                    frmFileTransferApplication.BringToFront()
                    ' In the Read Only case this form disables only Preview and Print; no Save
                    ' button is touched.
                    frmFileTransferApplication.btnPreview.Enabled = False
                    frmFileTransferApplication.btnPrint.Enabled = False
                    Exit Sub
                Case Else
                    frmFileTransferApplication.Show()
                    frmFileTransferApplication.BringToFront()
                    Exit Sub
            End Select
        Else
            frmFileTransferApplication.Show()
            frmFileTransferApplication.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Form 10B uses the same permission flow as Form 10A, under the shared "Other Form" key.
    ''' </summary>
    Private Sub Form10BToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form10BToolStripMenuItem.Click
        frmForm10B.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form") 'Here ModulePermission and File menu name in DB should be same.
            Select Case strModulePermission
                Case "Yes"
                    ' While the default instance stays open, another click reuses it: the label is
                    ' set again and the existing window is brought forward instead of a second
                    ' copy opening.
                    frmForm10B.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10B.Show()
                    frmForm10B.BringToFront()
                Case "No", ""
                    ' The refusal text names "Other Form" because that is the key checked, not
                    ' this form's own title.
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm10B.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10B.Show()
                    frmForm10B.BringToFront()
                    frmForm10B.btnPreview.Enabled = False
                    frmForm10B.btnPrint.Enabled = False
                    ' Save is disabled along with Preview and Print, so a read-only user can look
                    ' at Form 10B data but cannot write or output it through these buttons.
                    frmForm10B.btnSave.Enabled = False
                    Exit Sub
                Case Else
                    frmForm10B.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10B.Show()
                    frmForm10B.BringToFront()
                    Exit Sub
            End Select
        Else
            frmForm10B.lblAssesseeNo.Text = lnAssesseeNo
            frmForm10B.Show()
            frmForm10B.BringToFront()
        End If
    End Sub

    Private Sub VakalatnamaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VakalatnamaToolStripMenuItem.Click
        frmVakalatnama.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' Vakalatnama follows the same three-way outcome as the numbered forms because it is
            ' checked under the same key.
            strModulePermission = GetModulePermission("Other Form") 'Here ModulePermission and File menu name in DB should be same.
            Select Case strModulePermission
                Case "Yes"
                    frmVakalatnama.lblAssesseeNo.Text = lnAssesseeNo
                    frmVakalatnama.Show()
                    frmVakalatnama.BringToFront()
                Case "No", ""
                    ' After a refusal the handler returns without touching the label, so a
                    ' previously opened instance keeps whatever assessee number it last received.
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmVakalatnama.lblAssesseeNo.Text = lnAssesseeNo
                    frmVakalatnama.Show()
                    frmVakalatnama.BringToFront()
                    frmVakalatnama.btnPreview.Enabled = False
                    frmVakalatnama.btnPrint.Enabled = False
                    ' Form-level code that re-enables these buttons after this point would undo
                    ' the read-only state, since this handler sets them only once per click.
                    frmVakalatnama.btnSave.Enabled = False
                    Exit Sub
                Case Else
                    frmVakalatnama.lblAssesseeNo.Text = lnAssesseeNo
                    frmVakalatnama.Show()
                    frmVakalatnama.BringToFront()
                    Exit Sub
            End Select
        Else
            frmVakalatnama.lblAssesseeNo.Text = lnAssesseeNo
            frmVakalatnama.Show()
            frmVakalatnama.BringToFront()
        End If
    End Sub

    Private Sub Form10IToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form10IToolStripMenuItem.Click
        frmForm10I.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' Form 10I is checked under "Other Form" as well, so granting it alone is not possible
            ' through this lookup.
            strModulePermission = GetModulePermission("Other Form") 'Here ModulePermission and File menu name in DB should be same.
            Select Case strModulePermission
                Case "Yes"
                    frmForm10I.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10I.Show()
                    frmForm10I.BringToFront()
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ' Read Only still fills the assessee label first, so the read-only view shows the
                ' current assessee.
                Case "Read Only"
                    frmForm10I.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10I.Show()
                    frmForm10I.BringToFront()
                    frmForm10I.btnPreview.Enabled = False
                    frmForm10I.btnPrint.Enabled = False
                    frmForm10I.btnSave.Enabled = False
                    Exit Sub
                Case Else
                    frmForm10I.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10I.Show()
                    frmForm10I.BringToFront()
                    Exit Sub
            End Select
        Else
            ' The Else branch covers both disabled security and Admin users, so neither ever
            ' reaches the permission lookup.
            frmForm10I.lblAssesseeNo.Text = lnAssesseeNo
            frmForm10I.Show()
            frmForm10I.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Form 29B uses the same permission flow as Form 10A, under the shared "Other Form" key.
    ''' </summary>
    Private Sub Form29BToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form29BToolStripMenuItem.Click
        frmForm29B.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' A "Read Only" entry for "Other Form" therefore also limits this form, even when the
            ' entry was set with another form in mind.
            strModulePermission = GetModulePermission("Other Form") 'Here ModulePermission and File menu name in DB should be same.
            Select Case strModulePermission
                Case "Yes"
                    frmForm29B.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm29B.Show()
                    frmForm29B.BringToFront()
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm29B.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm29B.Show()
                    frmForm29B.BringToFront()
                    frmForm29B.btnPreview.Enabled = False
                    frmForm29B.btnPrint.Enabled = False
                    ' As in the other branches, Save is disabled after Show, so the form's
                    ' load-time setup cannot leave it enabled.
                    frmForm29B.btnSave.Enabled = False
                    Exit Sub
                Case Else
                    frmForm29B.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm29B.Show()
                    frmForm29B.BringToFront()
                    Exit Sub
            End Select
        Else
            frmForm29B.lblAssesseeNo.Text = lnAssesseeNo
            frmForm29B.Show()
            frmForm29B.BringToFront()
        End If
    End Sub

    Private Sub Form36ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form36ToolStripMenuItem.Click
        ' Form 36 opens as an MDI child of this window in every branch that shows it, because
        ' MdiParent is set unconditionally first.
        frmForm36.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form") 'Here ModulePermission and File menu name in DB should be same.
            Select Case strModulePermission
                Case "Yes"
                    frmForm36.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm36.Show()
                    frmForm36.BringToFront()
                Case "No", ""
                    ' The message box is informational only and returns nothing that is checked;
                    ' the handler exits right after it.
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm36.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm36.Show()
                    frmForm36.BringToFront()
                    frmForm36.btnPreview.Enabled = False
                    frmForm36.btnPrint.Enabled = False
                    ' Preview, Print and Save are the only controls changed; any other editing
                    ' controls on Form 60 and Form 36 keep whatever state the form gives them.
                    frmForm36.btnSave.Enabled = False
                    Exit Sub
                Case Else
                    frmForm36.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm36.Show()
                    frmForm36.BringToFront()
                    Exit Sub
            End Select
        Else
            frmForm36.lblAssesseeNo.Text = lnAssesseeNo
            frmForm36.Show()
            frmForm36.BringToFront()
        End If
    End Sub

    Private Sub Form60ToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Form60ToolStripMenuItem7.Click
        ' Attaching to this window before Show keeps the form inside the MDI client area rather
        ' than as a separate top-level window.
        frmForm60.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' The result is compared as exact strings, so it must match "Yes", "No" or "Read Only"
            ' exactly to take those branches; otherwise Case Else grants full access.
            strModulePermission = GetModulePermission("Other Form") 'Here ModulePermission and File menu name in DB should be same.
            Select Case strModulePermission
                Case "Yes"
                    frmForm60.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm60.Show()
                    frmForm60.BringToFront()
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm60.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm60.Show()
                    frmForm60.BringToFront()
                    frmForm60.btnPreview.Enabled = False
                    frmForm60.btnPrint.Enabled = False
                    frmForm60.btnSave.Enabled = False
                    Exit Sub
                Case Else
                    frmForm60.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm60.Show()
                    frmForm60.BringToFront()
                    Exit Sub
            End Select
        Else
            frmForm60.lblAssesseeNo.Text = lnAssesseeNo
            frmForm60.Show()
            frmForm60.BringToFront()
        End If
    End Sub

    Private Sub Form10CCCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form10CCCToolStripMenuItem.Click
        ' Form 10CCC is opened with the same default-instance pattern, so the window a user sees
        ' is shared across clicks until it is closed.
        frmForm10CCC.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form") 'Here ModulePermission and File menu name in DB should be same.
            Select Case strModulePermission
                Case "Yes"
                    frmForm10CCC.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10CCC.Show()
                    frmForm10CCC.BringToFront()
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm10CCC.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10CCC.Show()
                    frmForm10CCC.BringToFront()
                    frmForm10CCC.btnPreview.Enabled = False
                    frmForm10CCC.btnPrint.Enabled = False
                    ' Disabling Save here is what keeps a read-only user from saving Form 10CCC
                    ' through this button.
                    frmForm10CCC.btnSave.Enabled = False
                    Exit Sub
                Case Else
                    frmForm10CCC.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10CCC.Show()
                    frmForm10CCC.BringToFront()
                    Exit Sub
            End Select
        Else
            frmForm10CCC.lblAssesseeNo.Text = lnAssesseeNo
            frmForm10CCC.Show()
            frmForm10CCC.BringToFront()
        End If
    End Sub

    Private Sub Form10GToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form10GToolStripMenuItem.Click
        ' Form 10G shares both the MDI attachment and the "Other Form" permission with the rest of
        ' this region.
        frmForm10G.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form") 'Here ModulePermission and File menu name in DB should be same.
            Select Case strModulePermission
                Case "Yes"
                    frmForm10G.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10G.Show()
                    frmForm10G.BringToFront()
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm10G.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10G.Show()
                    frmForm10G.BringToFront()
                    frmForm10G.btnPreview.Enabled = False
                    frmForm10G.btnPrint.Enabled = False
                    frmForm10G.btnSave.Enabled = False
                    Exit Sub
                Case Else
                    frmForm10G.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm10G.Show()
                    ' Full access here leaves the buttons in whatever state the form itself set.
                    frmForm10G.BringToFront()
                    Exit Sub
            End Select
        Else
            frmForm10G.lblAssesseeNo.Text = lnAssesseeNo
            frmForm10G.Show()
            frmForm10G.BringToFront()
        End If
    End Sub

    Private Sub ITR1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ITR1ToolStripMenuItem.Click
        ' Status index 0 is treated as an individual assessee, and any later index refuses ITR-1.
        ' With nothing selected the index is -1, which is not greater than 0 and so also lets the
        ' form open.
        If frmAssesseeIndex.cboStatus.SelectedIndex > 0 Then
            MsgBox("ITR-1 is applicable for Individual Assessee only")
            Exit Sub
        End If
        ' This handler sets no MdiParent and checks no module permission. The form therefore opens
        ' for any user, limited only by the status test above.
        frmITR1.lblAssesseeNo.Text = lnAssesseeNo
        ' The assessment-year label is given the same fixed text on every open rather than a value
        ' taken from the current assessee.
        frmITR1.lblAY.Text = "2015-2016"
        ' These boxes, the asset and liability boxes below and the TCS sheet are all locked before
        ' Show, so they are already read-only when the form first appears.
        frmITR1.txt80CCD1B.ReadOnly = True
        frmITR1.txtTotalTCSClaimed.ReadOnly = True

        frmITR1.txtLand.ReadOnly = True
        frmITR1.txtBuilding.ReadOnly = True
        frmITR1.txtCashInHand.ReadOnly = True
        frmITR1.txtJewellery.ReadOnly = True
        frmITR1.txtVehicles.ReadOnly = True
        frmITR1.txtAssetLiability.ReadOnly = True
        ' Setting the spread sheet's OperationMode to ReadOnly stops cell editing across the whole
        ' TCS sheet, in line with the locked TCS total box above.
        frmITR1.sprTCS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        frmITR1.Show()
        frmITR1.BringToFront()
    End Sub
#End Region
End Class
