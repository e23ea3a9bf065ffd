' Handles the Tools and Help menu clicks of the MDI parent window. It opens tax-form child
' windows, a user-management window and a few other tools, and it hands the addresses of
' spreadsheet templates to Windows Explorer. Most form handlers share one gate: when password
' security is on and the user isn't an Admin, GetModulePermission is asked about a module name.
' Its answer decides whether the form opens normally, is refused with a message, or opens with its
' editing controls turned off. The gated forms get the current assessee number from lnAssesseeNo
' through their lblAssesseeNo label.
Imports System.Windows.Forms.Form
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class MDIParent1
    Inherits Form



#Region "Menu Mylastdocuments"

    'Tools Menu Items

    Private Sub Form15HToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles Form15HToolStripMenuItem.Click
        ' Both tests are always evaluated, because And does not short-circuit, but they only steer
        ' the flow. With security off, or with an Admin login, every check is skipped and the Else
        ' branch opens the form with full rights.
        If (blnEnablePasswordSecurity = True) And (strAccessLevel <> "Admin") Then
            Dim AccessPermission As String = ""
            ' The answer is matched as exact text against 'Yes', 'No', empty and 'Read Only'. Any
            ' other string lands in Case Else, which opens the form with full rights just as 'Yes'
            ' does.
            AccessPermission = GetModulePermission("Other TDS Form")
            Select Case AccessPermission
                Case "Yes"
                    ' A fresh frmForm15H is built on each click, so repeated clicks open separate
                    ' windows. Each one is made a child of this MDI parent before it is shown.
                    Dim f As New frmForm15H
                    f.MdiParent = Me
                    f.lblAssesseeNo.Text = lnAssesseeNo
                    f.Show()
                    f.BringToFront()
                ' An empty answer is treated the same as an explicit 'No': the user is told, and
                ' nothing is opened.
                Case "No", ""
                    MsgBox("You don't have permission for Other TDS Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    Dim f As New frmForm15H
                    f.MdiParent = Me
                    f.lblAssesseeNo.Text = lnAssesseeNo
                    f.Show()
                    f.BringToFront()
                    ' These buttons are disabled after Show, because Show runs the form's Load on
                    ' first display. Whatever Load sets happens first, and the read-only
                    ' restrictions are applied last.
                    f.btnDeleteForm.Enabled = False
                    f.btnNew.Enabled = False
                    f.btnPreview.Enabled = False
                    f.btnPrint.Enabled = False
                    f.btnSave.Enabled = False
                    ' Setting the sheet's operation mode to read-only blocks cell editing in the
                    ' income grid, which disabling the buttons alone would not stop.
                    f.sprIncome_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

                    ' From here to the end of the procedure any runtime error is skipped silently,
                    ' so a failure while clearing the grid's context menu never reaches the user.
                    On Error Resume Next
                    ' Removing the context menu takes the right-click commands away from the grid.
                    f.sprIncome.ContextMenu = Nothing
                Case Else
                    Dim f As New frmForm15H
                    f.MdiParent = Me
                    f.lblAssesseeNo.Text = lnAssesseeNo
                    f.Show()
                    f.BringToFront()
            End Select
        Else
            Dim f As New frmForm15H
            f.MdiParent = Me
            f.lblAssesseeNo.Text = lnAssesseeNo
            f.Show()
            f.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' This handler is Public, unlike the others here, so other code in the class's program can
    ''' call it directly as well as through the menu.
    ''' </summary>
    Public Sub UserManagementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UserManagementToolStripMenuItem.Click
        If (blnEnablePasswordSecurity = True) And (strAccessLevel <> "Admin") Then
            Dim AccessPermission As String = ""
            AccessPermission = GetModulePermission("User Management")
            Select Case AccessPermission
                Case "Yes"
                    Dim f As New frmUserManagement
                    f.MdiParent = Me
                    f.lblAssesseeNo.Text = lnAssesseeNo
                    f.Show()
                    f.BringToFront()
                Case "No", ""
                    MsgBox("You don't have permission for User Management. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                ' A 'Read Only' answer matches this empty case, so for User Management it neither
                ' opens the window nor shows a message.
                Case Else
                    Dim f As New frmUserManagement
                    f.MdiParent = Me
                    f.lblAssesseeNo.Text = lnAssesseeNo
                    f.Show()
                    f.BringToFront()
            End Select
        Else
            ' As in the Form 15H handler, a new window is created on every click when no
            ' permission check applies.
            Dim f As New frmUserManagement
            f.MdiParent = Me
            f.lblAssesseeNo.Text = lnAssesseeNo
            f.Show()
            f.BringToFront()
        End If
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles Form15G15HTemplateToolStripMenuItem7.Click
        ' Errors raised by Shell, such as explorer failing to start, are swallowed, and the click
        ' then does nothing visible.
        On Error Resume Next
        ' The address is passed to Windows Explorer as its argument, and Explorer hands it to the
        ' system's default handler for web addresses. The process id that Shell returns is not
        ' used.
        Shell("explorer https://products.vendor.example/temp/Template15G15H.rar", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub TDSMailManagerToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles TDSMailManagerToolStripMenuItem8.Click
        ' This uses the form's default instance and makes no permission check, so every user can
        ' open it and repeated clicks bring the same window forward.
        frmTDSMailManager.MdiParent = Me
        frmTDSMailManager.Show()
        frmTDSMailManager.BringToFront()
    End Sub

    Private Sub CopyAssesseewiseDataFromBackupToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles CopyAssesseewiseDataFromBackupToolStripMenuItem8.Click
        ' MdiParent is not set here, so the window opens as a separate top-level window rather
        ' than inside this parent. No permission check applies.
        frmCopySQLAssessee.Show()
        frmCopySQLAssessee.BringToFront()
    End Sub

    Private Sub Form60NewToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles Form60NewToolStripMenuItem8.Click
        ' The default instance is created and parented ahead of the permission check, and it is
        ' reused on later clicks, so a second click shows the same window again.
        frmForm60New.MdiParent = Me
        If (blnEnablePasswordSecurity = True) And (strAccessLevel <> "Admin") Then
            Dim AccessPermission As String = ""
            ' 'Other Form' is the module name shared by Form 60, Form 35 and Form 61, while the
            ' TDS forms are checked under 'Other TDS Form'.
            AccessPermission = GetModulePermission("Other Form")
            Select Case AccessPermission
                Case "Yes"
                    frmForm60New.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm60New.Show()
                    frmForm60New.BringToFront()

                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm60New.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm60New.Show()
                    frmForm60New.BringToFront()
                    ' Read-only access for Form 60 turns off only preview, print and save once the
                    ' form is on screen.
                    frmForm60New.btnPreview.Enabled = False
                    frmForm60New.btnPrint.Enabled = False
                    frmForm60New.btnSave.Enabled = False

                Case Else
                    frmForm60New.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm60New.Show()
                    frmForm60New.BringToFront()

            End Select

        Else
            frmForm60New.lblAssesseeNo.Text = lnAssesseeNo
            frmForm60New.Show()
            frmForm60New.BringToFront()
        End If
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        ' The default instance is parented before the gate, as in the Form 60 handler, and it is
        ' checked under the same module name as Form 15H.
        frmForm15GSupplement.MdiParent = Me
        If (blnEnablePasswordSecurity = True) And (strAccessLevel <> "Admin") Then
            Dim AccessPermission As String = ""
            AccessPermission = GetModulePermission("Other TDS Form")
            Select Case AccessPermission
                Case "Yes"
                    frmForm15GSupplement.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm15GSupplement.Show()
                    frmForm15GSupplement.BringToFront()
                Case "No", ""
                    MsgBox("You don't have permission for Other TDS Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm15GSupplement.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm15GSupplement.Show()
                    frmForm15GSupplement.BringToFront()
                    frmForm15GSupplement.btnPreview.Enabled = False
                    frmForm15GSupplement.btnSave.Enabled = False
                    ' Both grids are switched to read-only mode and then, under On Error Resume
                    ' Next, lose their context menus. Neither grid can then be edited or offer
                    ' right-click commands.
                    frmForm15GSupplement.sprBasicDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm15GSupplement.sprIncomeDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    On Error Resume Next
                    frmForm15GSupplement.sprBasicDetails.ContextMenu = Nothing
                    frmForm15GSupplement.sprIncomeDetails.ContextMenu = Nothing

                Case Else
                    frmForm15GSupplement.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm15GSupplement.Show()
                    frmForm15GSupplement.BringToFront()

            End Select

        Else
            frmForm15GSupplement.lblAssesseeNo.Text = lnAssesseeNo
            frmForm15GSupplement.Show()
            frmForm15GSupplement.BringToFront()
        End If
    End Sub

    Private Sub Form15HConsolidatedToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles Form15HConsolidatedToolStripMenuItem9.Click
        ' This follows the Form 15G supplement handler step for step, with the same module name
        ' and the same restrictions applied to its own two grids.
        frmForm15HSupplement.MdiParent = Me
        If (blnEnablePasswordSecurity = True) And (strAccessLevel <> "Admin") Then
            Dim AccessPermission As String = ""
            AccessPermission = GetModulePermission("Other TDS Form")
            Select Case AccessPermission
                Case "Yes"
                    frmForm15HSupplement.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm15HSupplement.Show()
                    frmForm15HSupplement.BringToFront()
                Case "No", ""
                    MsgBox("You don't have permission for Other TDS Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm15HSupplement.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm15HSupplement.Show()
                    frmForm15HSupplement.BringToFront()
                    frmForm15HSupplement.btnPreview.Enabled = False
                    frmForm15HSupplement.btnSave.Enabled = False
                    frmForm15HSupplement.sprBasicDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm15HSupplement.sprIncomeDetails_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    On Error Resume Next
                    frmForm15HSupplement.sprBasicDetails.ContextMenu = Nothing
                    frmForm15HSupplement.sprIncomeDetails.ContextMenu = Nothing
                Case Else
                    frmForm15HSupplement.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm15HSupplement.Show()
                    frmForm15HSupplement.BringToFront()

            End Select

        Else
            frmForm15HSupplement.lblAssesseeNo.Text = lnAssesseeNo
            frmForm15HSupplement.Show()
            frmForm15HSupplement.BringToFront()
        End If
    End Sub
    Private Sub Form35NewToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles Form35NewToolStripMenuItem9.Click
        ' Form 35 uses the 'Other Form' permission. In read-only mode it disables just preview and
        ' save.
        frmForm35New.MdiParent = Me
        If (blnEnablePasswordSecurity = True) And (strAccessLevel <> "Admin") Then
            Dim AccessPermission As String = ""
            AccessPermission = GetModulePermission("Other Form")
            Select Case AccessPermission
                Case "Yes"
                    frmForm35New.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm35New.Show()
                    frmForm35New.BringToFront()

                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm35New.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm35New.Show()
                    frmForm35New.BringToFront()
                    frmForm35New.btnPreview.Enabled = False
                    frmForm35New.btnSave.Enabled = False

                Case Else
                    frmForm35New.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm35New.Show()
                    frmForm35New.BringToFront()

            End Select

        Else
            frmForm35New.lblAssesseeNo.Text = lnAssesseeNo
            frmForm35New.Show()
            frmForm35New.BringToFront()
        End If
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        ' Only index 0 of the assessee status list passes this test, and any later selection is
        ' refused with a message. A SelectedIndex of -1, meaning nothing is selected, also passes,
        ' because -1 is not greater than 0.
        If frmAssesseeIndex.cboStatus.SelectedIndex > 0 Then
            MsgBox("ITR-1 is applicable for Individual Assessee only")
        Else
            ' This handler has no password-security check and sets no MdiParent, so the form opens
            ' as its own window for every user. Its assessment-year label is set to fixed text on
            ' each click.
            frmITR1.lblAssesseeNo.Text = lnAssesseeNo
            frmITR1.lblAY.Text = "2016-2017"
            frmITR1.Show()
            frmITR1.BringToFront()
        End If
    End Sub
    Private Sub Form61ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles Form61ToolStripMenuItem10.Click
        ' Form 61 is gated under 'Other Form' and uses its default instance, like Form 60 and Form
        ' 35.
        frmForm61.MdiParent = Me
        If (blnEnablePasswordSecurity = True) And (strAccessLevel <> "Admin") Then
            Dim AccessPermission As String = ""
            AccessPermission = GetModulePermission("Other Form")
            Select Case AccessPermission
                Case "Yes"
                    frmForm61.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm61.Show()
                    frmForm61.BringToFront()

                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm61.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm61.Show()
                    frmForm61.BringToFront()
                    ' Read-only access for Form 61 leaves only the save button to disable.
                    frmForm61.btnSave.Enabled = False
                Case Else
                    frmForm61.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm61.Show()
                    frmForm61.BringToFront()
            End Select
        Else
            frmForm61.lblAssesseeNo.Text = lnAssesseeNo
            frmForm61.Show()
            frmForm61.BringToFront()
        End If
    End Sub

    Private Sub Form15CBNewToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles Form15CBNewToolStripMenuItem10.Click
        ' This form is governed by the same 'Other TDS Form' permission as Form 15H, but it reuses
        ' its default instance instead of building a new one.
        frmForm15CBNew.MdiParent = Me
        If (blnEnablePasswordSecurity = True) And (strAccessLevel <> "Admin") Then
            Dim AccessPermission As String = ""
            AccessPermission = GetModulePermission("Other TDS Form")
            Select Case AccessPermission
                Case "Yes"
                    frmForm15CBNew.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm15CBNew.Show()
                    frmForm15CBNew.BringToFront()
                Case "No", ""
                    MsgBox("You don't have permission for Other TDS Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm15CBNew.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm15CBNew.Show()
                    frmForm15CBNew.BringToFront()
                    ' Read-only mode here turns off every listed action button after the form is
                    ' shown, including the XML, validation, import, upload, master and DSC
                    ' buttons. That leaves the form for viewing only.
                    frmForm15CBNew.btnDeleteForm.Enabled = False
                    frmForm15CBNew.btnNew.Enabled = False
                    frmForm15CBNew.btnPreview.Enabled = False
                    frmForm15CBNew.btnSave.Enabled = False
                    frmForm15CBNew.btnUploadForm.Enabled = False
                    frmForm15CBNew.btnValidateData.Enabled = False
                    frmForm15CBNew.btnValidateXml.Enabled = False
                    frmForm15CBNew.btnGenerateXML.Enabled = False
                    frmForm15CBNew.btnImportXML.Enabled = False
                    frmForm15CBNew.btnMaster.Enabled = False
                    frmForm15CBNew.btnRefreshList.Enabled = False
                    frmForm15CBNew.btnDeleteForm.Enabled = False
                    frmForm15CBNew.btnDSC.Enabled = False
                Case Else
                    frmForm15CBNew.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm15CBNew.Show()
                    frmForm15CBNew.BringToFront()
            End Select

        Else
            frmForm15CBNew.lblAssesseeNo.Text = lnAssesseeNo
            frmForm15CBNew.Show()
            frmForm15CBNew.BringToFront()
        End If
    End Sub

    'Help Menu Items
    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles TDSReturnFileTemplateToolStripMenuItem10.Click
        ' As with the other template links, a failure to launch explorer is ignored.
        On Error Resume Next
        ' Spaces in the file name are written as %20, so the whole address reaches explorer as one
        ' argument instead of being split at each space.
        Shell("explorer https://products.vendor.example/Temp/TDS%20Return%20File%20Details%20Excel%20Template.xls", AppWinStyle.MaximizedFocus)
    End Sub
    Private Sub Form12BATemplateToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles Form12BATemplateToolStripMenuItem7.Click
        ' The same silent error handling applies to this template link.
        On Error Resume Next
        ' This address also encodes its spaces as %20 so that Shell passes it to explorer
        ' unbroken.
        Shell("explorer https://products.vendor.example/Temp/Form%2012BA%20Template.xls", AppWinStyle.MaximizedFocus)
    End Sub


#End Region

End Class
