' Handlers on the assessee index form that gate bulk deletion and the import window behind the
' program's password-security and permission settings, plus a link that opens return-file details.
' Deletion checks the security flag, then delete permission, then an optional password before
' calling DeleteAllAssessee. Import asks GetModulePermission for non-Admin users and opens
' frmImportAssessee fully, read-only or not at all.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Runtime.InteropServices.Marshal

Partial Public Class frmAssesseeIndex
    Inherits Form

    Private Sub DeleteAllAssesseeFromTheDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteAllAssesseeFromTheDatabaseToolStripMenuItem.Click
        ' A runtime error here or in DeleteAllAssessee is shown with the handler name, then
        ' control resumes at exit_handler and the sub returns.
        On Error GoTo err_handler
        If blnEnablePasswordSecurity = True Then
            If blnDeletePermission = True Then
                ' An empty stored deletion password means no prompt, so delete permission alone is
                ' enough.
                If strDeletePassword = "" Then
                    DeleteAllAssessee()
                Else
                    Dim StrPassword As String = ""
                    StrPassword = InputBox("Enter Password for Deletion :", "TaxPro e-TDS - Assessee Deletion")
                    ' Cancelling the input box yields an empty string, which cannot match the
                    ' non-empty password in this branch, so deletion is cancelled.
                    If StrPassword = strDeletePassword Then
                        DeleteAllAssessee()
                    Else
                        MsgBox("Password for Assessee Deletion not match. Assessee Deletion Cancel")
                        Exit Sub
                    End If
                End If
            Else
                MsgBox("You don't have permission to delete the Assessee. Contact the Admin User of TaxPro e-TDS")
                Exit Sub
            End If
        Else
            ' With password security off, deletion runs without any permission or password check.
            DeleteAllAssessee()
        End If
exit_handler:

        Exit Sub
err_handler:
        MsgBox("frmAssesseeIndex -DeleteAllAssesseeFromTheDatabaseToolStripMenuItem_Click : " & vbCrLf & Err.Description)
        Resume exit_handler
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        ' The current assessee number reaches the details form through its label before it is
        ' shown.
        frmTDSReturnFileDetails.lblAssesseeNo.Text = lnAssesseeNo
        frmTDSReturnFileDetails.Show()
        frmTDSReturnFileDetails.BringToFront()
    End Sub

    Private Sub ImportMasterFromOldAccessDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportMasterFromOldAccessDatabaseToolStripMenuItem.Click
        ' Admin users, and any user when security is off, skip the permission lookup and get the
        ' full import form.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim StrPermission As String = ""
            StrPermission = GetModulePermission("Import Assessee")
            If StrPermission = "Yes" Then
                Dim frm As New frmImportAssessee
                frm.Show()
                frm.BringToFront()
            ElseIf StrPermission = "No" Or StrPermission = "" Then
                MsgBox("You don't have permission for Import Assessee. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf StrPermission = "Read Only" Then
                Dim frm As New frmImportAssessee
                frm.Show()
                frm.BringToFront()
                frm.btnBrowse.Enabled = False
                frm.btnImportData.Enabled = False
            Else
                Dim frm As New frmImportAssessee
                frm.Show()
                frm.BringToFront()
            End If
        Else
            Dim frm As New frmImportAssessee
            frm.Show()
            frm.BringToFront()
        End If
    End Sub

    Private Sub txtPAN_TextChanged(sender As Object, e As EventArgs) Handles txtPAN.TextChanged

    End Sub
End Class
