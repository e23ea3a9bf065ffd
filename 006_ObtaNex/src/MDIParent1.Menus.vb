' Menu items whose Click no code handled (issue 13), written from the models in the code: the Form
' 27Q handler (MDIParent1.3.vb) for 27EQ and 24G, 001's MDIParent1.2.vb for the others; each opens
' the form its caption names.
Partial Public Class MDIParent1

    ''' <summary>Opens a return form for the assessee selected in the client list, if the user may.</summary>
    Private Function OpenReturnForm(ByVal frm As Form, ByVal strModule As String, ByVal strCaption As String) As Boolean
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = GetModulePermission(strModule)
            If strModulePermission = "No" OrElse strModulePermission = "" Then
                MsgBox("You don't have permission for " & strCaption & ". Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Return False
            End If
        End If
        frm.MdiParent = Me
        CallByName(frm, "lblAssesseeNo", CallType.Get).Text = lnAssesseeNo
        frm.Show()
        frm.BringToFront()
        Return True
    End Function

    Public Sub Form27EQToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form27EQToolStripMenuItem.Click
        Dim obfrmForm27EQ As New frmForm27EQ
        obfrmForm27EQ.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
        OpenReturnForm(obfrmForm27EQ, "27EQ", "Form 27EQ")
    End Sub

    Public Sub Form24GToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form24GToolStripMenuItem.Click
        OpenReturnForm(New frmForm24G, "24G", "Form 24G")
    End Sub

    Public Sub Form16ASoftwareToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form16ASoftwareToolStripMenuItem.Click
        OpenReturnForm(New frmForm16A, "Certificate", "TDS/TCS Certificate")
    End Sub

    Public Sub Form16AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form16AToolStripMenuItem.Click
        Form16ASoftwareToolStripMenuItem_Click(sender, e)
    End Sub

    Public Sub ReportsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportsToolStripMenuItem.Click
        OpenReturnForm(frmETDSReport, "Report", "Report")
    End Sub

    Public Sub NSDLQuickLinksToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NSDLQuickLinksToolStripMenuItem.Click
        frmNSDLQuickLinks.lblAssesseeNo.Text = lnAssesseeNo
        frmNSDLQuickLinks.Show()
        frmNSDLQuickLinks.BringToFront()
    End Sub

    Public Sub TDSCPCQuickLinksToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TDSCPCQuickLinksToolStripMenuItem.Click
        frmTDSCPCQuickLinks.Show()
        frmTDSCPCQuickLinks.BringToFront()
    End Sub

    Public Sub ChallancumReturn26QBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChallancumReturn26QBToolStripMenuItem.Click
        frmForm141.MdiParent = Me
        frmForm141.Show()
        frmForm141.BringToFront()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        frmAssesseeIndex.btnExit.PerformClick()
    End Sub

End Class
