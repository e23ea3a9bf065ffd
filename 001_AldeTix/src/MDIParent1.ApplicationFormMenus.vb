' Menu items whose Click no code handled: each opens what its name says, as the
' neighbouring items of its menu do.
Partial Public Class MDIParent1

    ''' <summary>Challan menu: the consumed and balance challan report.</summary>
    Private Sub ChallanReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChallanReportToolStripMenuItem.Click
        frmChallanReport.MdiParent = Me
        frmChallanReport.Show()
        frmChallanReport.BringToFront()
    End Sub

    ''' <summary>TDS/TCS Return menu: the Form 27EQ (143) TCS return, with the 27EQ permission as Form 27Q uses its own.</summary>
    Private Sub Form27EQ_143ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form27EQ_143ToolStripMenuItem.Click
        If Not MayOpen("27EQ", "Form 27EQ") Then Exit Sub
        Dim frm27EQ As New frmForm143_27EQ
        frm27EQ.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
        ShowForDeductor(frm27EQ, frm27EQ.lblAssesseeNo)
    End Sub

    ''' <summary>Forms menu: the PAN application (Form 49A), with the "PAN Form" permission as the older program checks it.</summary>
    Private Sub PANApplicationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PANApplicationToolStripMenuItem.Click
        If Not MayOpen("PAN Form", "PAN Form") Then Exit Sub
        Dim objFrm As New frmForm49A
        ShowForDeductor(objFrm, objFrm.lblAssesseeNo)
    End Sub

    ''' <summary>Forms menu: the TAN application (Form 49B), with the "TAN Form" permission.</summary>
    Private Sub TANApplicationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TANApplicationToolStripMenuItem.Click
        If Not MayOpen("TAN Form", "TAN Form") Then Exit Sub
        Dim objFrm As New frmForm49B
        ShowForDeductor(objFrm, objFrm.lblAssesseeNo)
    End Sub

    ''' <summary>False, with the program's message, when password security is on and a user other than Admin lacks the module's permission.</summary>
    Private Function MayOpen(strModule As String, strCaption As String) As Boolean
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermi As String = GetModulePermission(strModule)
            If strPermi = "No" Or strPermi = "" Then
                MsgBox("You don't have permission for " & strCaption & ". Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>Shows a form as a child of the main window for the deductor selected in the client list.</summary>
    Private Sub ShowForDeductor(frm As Form, lblAssesseeNo As Label)
        frm.MdiParent = Me
        lblAssesseeNo.Text = lnAssesseeNo
        frm.Show()
        frm.BringToFront()
    End Sub
End Class
