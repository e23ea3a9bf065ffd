' Menu items whose Click no code handled, written from the models in the code: the Form
' 27Q handler (MDIParent1.3.vb) for 27EQ and 24G, the challan 285-287/26QC and TAN 49B handlers
' for challan 282/26QD and PAN 49A/49AA, 001's MDIParent1 for the others; each opens the form its
' caption names (permissions and read-only buttons as the models have them).
Partial Public Class MDIParent1

    ''' <summary>
    ''' Opens a form for the assessee selected in the client list, if the user may; with "Read Only"
    ''' permission the given buttons are disabled after Show, as the models do.
    ''' </summary>
    Private Function OpenReturnForm(ByVal frm As Form, ByVal lblAssesseeNo As Control, ByVal strModule As String, ByVal strCaption As String, ParamArray readOnlyButtons() As Control) As Boolean
        ' The permission stays "" when password security is off or the user is Admin, so the "Read
        ' Only" test after Show can never disable buttons for those users.
        Dim strModulePermission As String = ""
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            strModulePermission = GetModulePermission(strModule)
            ' An empty answer from GetModulePermission is refused the same as "No"; "Yes" and any
            ' unlisted value fall through and open the form with every button enabled.
            If strModulePermission = "No" OrElse strModulePermission = "" Then
                MsgBox("You don't have permission for " & strCaption & ". Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Return False
            End If
        End If
        ' Callers whose form has no assessee label pass Nothing. When a label is given, the number
        ' is set before Show, so it is already present when the form loads.
        If lblAssesseeNo IsNot Nothing Then lblAssesseeNo.Text = lnAssesseeNo
        ' The buttons are disabled only after this call, so any Enabled state the form sets while
        ' loading cannot switch them back on.
        ShowChild(frm)
        If strModulePermission = "Read Only" Then
            For Each btn In readOnlyButtons
                btn.Enabled = False
            Next
        End If
        ' True means the form was opened; every handler here discards the result.
        Return True
    End Function

    ''' <summary>Shows a form inside the main window, in front.</summary>
    Private Sub ShowChild(ByVal frm As Form)
        ' Setting MdiParent before Show makes the form open inside this window. BringToFront
        ' matters for default instances that are already open behind other children.
        frm.MdiParent = Me
        frm.Show()
        frm.BringToFront()
    End Sub

    Public Sub Form27EQToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form27EQToolStripMenuItem.Click
        ' A new instance is created on each click, so every click opens another window. If
        ' permission is refused, the instance is created but never shown.
        Dim obfrmForm27EQ As New frmForm27EQ
        obfrmForm27EQ.lblOldAssesseeNo.Text = frmAssesseeIndex.lblOldAssesseeNo.Text
        OpenReturnForm(obfrmForm27EQ, obfrmForm27EQ.lblAssesseeNo, "27EQ", "Form 27EQ")
    End Sub

    Public Sub Form24GToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form24GToolStripMenuItem.Click
        Dim frm24G As New frmForm24G
        OpenReturnForm(frm24G, frm24G.lblAssesseeNo, "24G", "Form 24G")
    End Sub

    Public Sub Form16ASoftwareToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form16ASoftwareToolStripMenuItem.Click
        Dim frm16A As New frmForm16A
        OpenReturnForm(frm16A, frm16A.lblAssesseeNo, "Certificate", "TDS/TCS Certificate")
    End Sub

    ''' <summary>
    ''' Both certificate menu items open the same screen under the "Certificate" permission.
    ''' </summary>
    Public Sub Form16AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form16AToolStripMenuItem.Click
        Form16ASoftwareToolStripMenuItem_Click(sender, e)
    End Sub

    Public Sub ReportsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportsToolStripMenuItem.Click
        ' frmETDSReport is a default instance, so repeated clicks reuse one window and only
        ' refresh its assessee number. No buttons are passed, so "Read Only" opens it fully.
        OpenReturnForm(frmETDSReport, frmETDSReport.lblAssesseeNo, "Report", "Report")
    End Sub

    Public Sub NSDLQuickLinksToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NSDLQuickLinksToolStripMenuItem.Click
        ' No permission is checked; the quick-link windows open for every user.
        frmNSDLQuickLinks.lblAssesseeNo.Text = lnAssesseeNo
        ShowChild(frmNSDLQuickLinks)
    End Sub

    Public Sub TDSCPCQuickLinksToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TDSCPCQuickLinksToolStripMenuItem.Click
        frmTDSCPCQuickLinks.lblAssesseeNo.Text = lnAssesseeNo
        ShowChild(frmTDSCPCQuickLinks)
    End Sub

    Public Sub ChallancumReturn26QBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChallancumReturn26QBToolStripMenuItem.Click
        ' Opens the default instance with no permission check and no assessee number.
        ShowChild(frmForm141)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' Exit goes through the client index's exit button instead of closing this window
        ' directly.
        frmAssesseeIndex.btnExit.PerformClick()
    End Sub

    Private Sub Challan282ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Challan282ToolStripMenuItem.Click
        ' This is a default instance, and nothing here re-enables buttons. Buttons disabled by an
        ' earlier "Read Only" open stay disabled if the window is reopened later.
        OpenReturnForm(frmChallan282, frmChallan282.lblAssesseeNo, "Challan(s) / Challan Register", "Challan(s) / Challan Register",
                       frmChallan282.btnBankMaster, frmChallan282.btnDelete, frmChallan282.btnEPayment, frmChallan282.btnEPaymentWeb, frmChallan282.btnNew, frmChallan282.btnPreview, frmChallan282.btnPrint, frmChallan282.btnRefresh)
    End Sub

    Private Sub challan26QD_Click(sender As Object, e As EventArgs) Handles challan26QD.Click
        Dim frm26QD As New frmForm26QD
        ' Nothing is passed for the label, so this form gets no assessee number from here.
        OpenReturnForm(frm26QD, Nothing, "Challan(s) / Challan Register", "Challan(s) / Challan Register",
                       frm26QD.btnDemandPayment, frm26QD.btnEPayment, frm26QD.btnEPaymentSubSequent, frm26QD.btnPreview, frm26QD.btnPrint, frm26QD.btnSave)
    End Sub

    Private Sub ConsumedAndBalanceChallanReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsumedAndBalanceChallanReportToolStripMenuItem.Click
        ' Opens without any permission check.
        ShowChild(frmChallanReport)
    End Sub

    Private Sub Form27DToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form27DToolStripMenuItem.Click
        Dim frm27D As New frmForm27D
        ' Form 27D shares the "Certificate" key with Form 16A, but only this screen has buttons
        ' disabled under "Read Only".
        OpenReturnForm(frm27D, frm27D.lblAssesseeNo, "Certificate", "TDS/TCS Certificate",
                       frm27D.btnBulkExport, frm27D.btnDeleteAll, frm27D.btnDeleteSelected, frm27D.btnExportCertificate, frm27D.btnExportRegister, frm27D.btnGenerateCertificate,
                       frm27D.btnPreview, frm27D.btnPreviewRegister, frm27D.btnPrint, frm27D.btnSave, frm27D.btnSaveCustomNoAndStatus, frm27D.Button1)
    End Sub

    Private Sub PANFormToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PANFormToolStripMenuItem.Click
        Dim frm49A As New frmForm49A
        ' Forms 49A and 49AA are governed by the same "PAN Form" permission.
        OpenReturnForm(frm49A, frm49A.lblAssesseeNo, "PAN Form", "PAN Form",
                       frm49A.btnDeleteForm, frm49A.btnFillFromAssesseeIndex, frm49A.btnNew, frm49A.btnPreview, frm49A.btnPrint, frm49A.btnSave)
    End Sub

    Private Sub PANForm49AAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PANForm49AAToolStripMenuItem.Click
        Dim frm49AA As New frmForm49AA
        OpenReturnForm(frm49AA, frm49AA.lblAssesseeNo, "PAN Form", "PAN Form",
                       frm49AA.btnDeleteForm, frm49AA.btnNew, frm49AA.btnPreview, frm49AA.btnPrint, frm49AA.btnSave)
    End Sub

    ' SFT menu, as 001's: Form 61A from FY 2016-17 (frmForm61ANew, there the interest and dividend
    ' form), interest and dividend, and the reporting portal login; the AIR return up to FY 2015-16
    ' is AIRReturnToolStripMenuItem_Click (MDIParent1.4.vb).
    Private Sub mnuSFTAIRReturnFY201617_Click(sender As Object, e As EventArgs) Handles mnuSFTAIRReturnFY201617.Click
        ' A new interest and dividend form opens under the "AIR Return" permission, and no buttons
        ' are passed for "Read Only".
        Dim frmAIRForm As New frmForm61AIntDiv
        OpenReturnForm(frmAIRForm, frmAIRForm.lblAssesseeNo, "AIR Return", "AIR Return Form")
    End Sub

    Private Sub mnuSFTInt_Div_Click(sender As Object, e As EventArgs) Handles mnuSFTInt_Div.Click
        ' Uses the default instance of the same form class, with no permission check and no
        ' MdiParent set here.
        frmForm61AIntDiv.Show()
        frmForm61AIntDiv.BringToFront()
    End Sub

    Private Sub mnuSFTLogin_Click(sender As Object, e As EventArgs) Handles mnuSFTLogin.Click
        ' No permission check and no MdiParent are set before the login window is shown.
        frmForm61ALogin.Show()
        frmForm61ALogin.BringToFront()
    End Sub

End Class
