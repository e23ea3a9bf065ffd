' Menu items whose Click no code handled (issue 9): each opens what its name says, as the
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
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermi As String = GetModulePermission("27EQ")
            If strPermi = "No" Or strPermi = "" Then
                MsgBox("You don't have permission for Form 27EQ. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        Dim frm27EQ As New frmForm143_27EQ
        frm27EQ.MdiParent = Me
        frm27EQ.lblAssesseeNo.Text = lnAssesseeNo
        frm27EQ.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
        frm27EQ.Show()
        frm27EQ.BringToFront()
    End Sub

    ''' <summary>Forms menu: the PAN application (Form 49A), with the "PAN Form" permission as the older program checks it.</summary>
    Private Sub PANApplicationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PANApplicationToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermi As String = GetModulePermission("PAN Form")
            If strPermi = "No" Or strPermi = "" Then
                MsgBox("You don't have permission for PAN Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        Dim objFrm As New frmForm49A
        objFrm.MdiParent = Me
        objFrm.lblAssesseeNo.Text = lnAssesseeNo
        objFrm.Show()
        objFrm.BringToFront()
    End Sub

    ''' <summary>Forms menu: the TAN application (Form 49B), with the "TAN Form" permission.</summary>
    Private Sub TANApplicationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TANApplicationToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermi As String = GetModulePermission("TAN Form")
            If strPermi = "No" Or strPermi = "" Then
                MsgBox("You don't have permission for TAN Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        Dim objFrm As New frmForm49B
        objFrm.MdiParent = Me
        objFrm.lblAssesseeNo.Text = lnAssesseeNo
        objFrm.Show()
        objFrm.BringToFront()
    End Sub
End Class
