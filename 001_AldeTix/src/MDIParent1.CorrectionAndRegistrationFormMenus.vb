' Menu and link handlers on the main MDI window open the program's data-entry and correction forms
' for the assessee currently selected in lnAssesseeNo. Handlers that open a form follow one gate.
' When password security is on and the user's access level is not "Admin", they ask
' GetModulePermission for a module name and branch on "Yes", "No" or empty, "Read Only", or any
' other value. A read-only opening shows the form and then disables its saving and printing
' buttons and locks its spreadsheets. The TPCRN link instead starts an Internet Explorer window
' through SHDocVw, waits for the login page to load, and fills in the customer number and any
' remembered password.
Option Explicit On

Imports System.Net.Mail
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Math
Imports SHDocVw
Imports CrystalDecisions.CrystalReports.Engine
Imports AldeTix.TaxPro_TDS
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports RestSharp
Imports itextsharp.text.pdf
Imports itextsharp.text
Imports HtmlAgilityPack
Imports MySql.Data.MySqlClient
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO
Imports Syncfusion.DocToPDFConverter

Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    Private Sub lblTPCRN_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblTPCRN.LinkClicked
        ' Errors are ignored here. A missing registry key makes GetValue return Nothing, and VB
        ' compares a Nothing string as equal to "", so both a missing key and a missing value lead
        ' to the prompt.
        On Error Resume Next
        Dim strPassword As String
        strPassword = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\TaxPro Forms", "TPW", "")
        If strPassword = "" Then
            ' InputBox returns "" when the user cancels. If they still choose to remember it, an
            ' empty value is stored, so the next click reads "" and prompts again.
            strPassword = InputBox("Please enter Password for your TaxPro Customer Relationship Number (TPCRN)", "TaxPro Customer Login")
            If MsgBox("Do you want to remember this password for next time?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Chartered Information System\TaxPro Forms", "TPW", strPassword)
            End If
        End If
        ' Because errors are ignored, a page whose form or field names don't match skips the
        ' failed element assignments, and the cursor is still restored at the end.
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor
        ' Opens a separate browser window rather than an embedded control. It is placed at the
        ' screen origin and sized to this MDI window's current width and height.
        Dim webMain As New InternetExplorer
        webMain.Visible = True
        webMain.Left = 0       ' position at the top left of the screen
        webMain.Top = 0
        webMain.Width = Me.Width
        webMain.Height = Me.Height

        Const ONLINE_CRM As String = "https://products.vendor.example/onlineCRM/LicenseManagement.aspx"
        webMain.Navigate(ONLINE_CRM)

        ' Both waits pump the message queue so this window stays responsive. Busy can turn False
        ' before the document is ready, so the second loop also waits for READYSTATE_COMPLETE
        ' before Document.Forms is touched.
        Do While webMain.Busy = True
            Application.DoEvents()
        Loop
        Do Until webMain.ReadyState = tagREADYSTATE.READYSTATE_COMPLETE
            Application.DoEvents()
        Loop

        ' Right returns at most 10 characters, so the length is 10 only when the trimmed label
        ' holds at least 10. For example, "TPCRN: 1234567890" yields "1234567890" and the fields
        ' are filled, while "12345" yields length 5 and nothing is filled.
        If Len(Microsoft.VisualBasic.Right(Trim(lblTPCRN.Text), 10)) = 10 Then
            ' With a password, both fields are filled and the submit button is clicked to log in.
            ' Without one, only the number is filled and the user types the password in the
            ' browser.
            If strPassword <> "" Then
                webMain.Document.Forms("form1").elements("ctl00$ContentPlaceHolder1$txtClientTPCRN").value = Microsoft.VisualBasic.Right(Trim(lblTPCRN.Text), 10)
                webMain.Document.Forms("form1").elements("ctl00$ContentPlaceHolder1$txtClientPassword").value = strPassword
                webMain.Document.Forms("form1").elements("ctl00$ContentPlaceHolder1$btnClientSubmit").click()
            Else
                webMain.Document.Forms("form1").elements("ctl00$ContentPlaceHolder1$txtClientTPCRN").value = Microsoft.VisualBasic.Right(Trim(lblTPCRN.Text), 10)
            End If
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Form15HOldToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Admins and installations with password security off take the Else branch, which here
        ' does nothing, just as the permission result above is not used.
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("Other TDS Form")
        Else

        End If
    End Sub
    Private Sub AIRReturnToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub PANCorrectionToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Form30ToolStripMenuItem_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub Form15CAToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub TANCorrectionToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Only a non-Admin user under password security is gated. Everyone else falls to the final
        ' Else and gets full access.
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("TAN Form")
            If strPermission = "Yes" Then
                ' The assessee number is written to the form's label before Show, so it is already
                ' set when the form loads on its first showing.
                frmTANDataCorrectionForm.lblAssesseeNo.Text = lnAssesseeNo
                frmTANDataCorrectionForm.Show()
                frmTANDataCorrectionForm.BringToFront()
            ElseIf strPermission = "No" Or strPermission = "" Then
                MsgBox("You don't have permission for TAN Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
            ElseIf strPermission = "Read Only" Then
                frmTANDataCorrectionForm.lblAssesseeNo.Text = lnAssesseeNo
                frmTANDataCorrectionForm.Show()
                frmTANDataCorrectionForm.BringToFront()
                ' The buttons are disabled after Show, so any Enabled state set while the form
                ' loads is overwritten for this opening.
                frmTANDataCorrectionForm.btnDelete.Enabled = False
                frmTANDataCorrectionForm.btnNew.Enabled = False
                frmTANDataCorrectionForm.btnPreview.Enabled = False
                frmTANDataCorrectionForm.btnPrint.Enabled = False
                frmTANDataCorrectionForm.btnSave.Enabled = False
            Else
                frmTANDataCorrectionForm.lblAssesseeNo.Text = lnAssesseeNo
                frmTANDataCorrectionForm.Show()
                frmTANDataCorrectionForm.BringToFront()
            End If
        Else
            frmTANDataCorrectionForm.lblAssesseeNo.Text = lnAssesseeNo
            frmTANDataCorrectionForm.Show()
            frmTANDataCorrectionForm.BringToFront()
        End If
    End Sub

    Private Sub ChallanRegisterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChallanRegisterToolStripMenuItem.Click
        ' Unlike the other forms opened here, the challan register is parented to this window, so
        ' it appears inside the MDI client area. It has no permission check.
        frmChallan.MdiParent = Me
        frmChallan.lblAssesseeNo.Text = lnAssesseeNo
        frmChallan.Show()
        frmChallan.BringToFront()
    End Sub

    Private Sub Form35ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("Other Form")

        Else

        End If
    End Sub

    Private Sub Form12BAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Form12BAToolStripMenuItem.Click
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("Salary Related Form")
            If strPermission = "Yes" Then
                frmForm123_12BABulk.lblAssesseeNo.Text = lnAssesseeNo
                frmForm123_12BABulk.Show()
                frmForm123_12BABulk.BringToFront()
            ElseIf strPermission = "No" Or strPermission = "" Then
                MsgBox("You don't have permission for Salary Related Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
            ElseIf strPermission = "Read Only" Then
                frmForm123_12BABulk.lblAssesseeNo.Text = lnAssesseeNo
                frmForm123_12BABulk.Show()
                frmForm123_12BABulk.BringToFront()
                frmForm123_12BABulk.btnDetailsSave.Enabled = False
                frmForm123_12BABulk.btnFillForm.Enabled = False
                frmForm123_12BABulk.btnFillFromComputation.Enabled = False
                frmForm123_12BABulk.btnPreview.Enabled = False
                frmForm123_12BABulk.btnSave.Enabled = False
                ' Setting ReadOnly on both spreadsheet sheets stops cell editing in addition to
                ' the disabled buttons.
                frmForm123_12BABulk.sprDetailsOfPerquisites_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                frmForm123_12BABulk.sprPerquisitesMaster_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                ' Errors are ignored from here to the end of the procedure, so a failure while
                ' clearing the spreadsheet's right-click menu doesn't interrupt opening the form.
                On Error Resume Next
                frmForm123_12BABulk.sprPerquisitesMaster.ContextMenu = Nothing
            Else
                frmForm123_12BABulk.lblAssesseeNo.Text = lnAssesseeNo
                frmForm123_12BABulk.Show()
                frmForm123_12BABulk.BringToFront()
            End If
        Else
            frmForm123_12BABulk.lblAssesseeNo.Text = lnAssesseeNo
            frmForm123_12BABulk.Show()
            frmForm123_12BABulk.BringToFront()
        End If
    End Sub

    Private Sub Form15CBToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("Other TDS Form")

        Else

        End If
    End Sub

    Private Sub TDSRateChartToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TDSRateChartToolStripMenuItem.Click
        ' Opens without any permission check and without passing the assessee number.
        ITForm2025.Show()
        ITForm2025.BringToFront()
    End Sub

    Private Sub Form64AToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("Other Form")
        Else

        End If
    End Sub

    Private Sub Form64BToolStripMenu_Click(sender As Object, e As EventArgs)
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("Other Form")
        Else

        End If
    End Sub

    Private Sub Form13ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("Other TDS Form")
        Else

        End If
    End Sub

    ''' <summary>
    ''' This is the only Public handler in this part of the class, so it can be called from outside
    ''' MDIParent1. It fetches the "Certificate" permission without acting on it.
    ''' </summary>
    Public Sub Form16SoftwareToolStripMenuItem7_Click(sender As Object, e As EventArgs)

        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("Certificate")
        Else

        End If
    End Sub

    Private Sub Form11AToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("Other Form")
        Else

        End If
    End Sub

    Private Sub Form11ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("Other Form")
        Else

        End If
    End Sub

    Private Sub FormRegistrationOFFirm_Click(sender As Object, e As EventArgs)
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            ' The firm registration form is gated under the shared "Other Form" module, so one
            ' permission setting covers it together with the other forms checked under that name.
            strPermission = GetModulePermission("Other Form")
            If strPermission = "Yes" Then
                frmRegistrationOfFirm.lblAssesseeNo.Text = lnAssesseeNo
                frmRegistrationOfFirm.Show()
                frmRegistrationOfFirm.BringToFront()
            ElseIf strPermission = "No" Or strPermission = "" Then
                MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
            ElseIf strPermission = "Read Only" Then
                frmRegistrationOfFirm.lblAssesseeNo.Text = lnAssesseeNo
                frmRegistrationOfFirm.Show()
                frmRegistrationOfFirm.BringToFront()
                frmRegistrationOfFirm.btnPreview.Enabled = False
                frmRegistrationOfFirm.btnPrint.Enabled = False
                frmRegistrationOfFirm.btnSave.Enabled = False
                ' Both of this form's spreadsheets are locked, the minor sheet and the partners
                ' sheet.
                frmRegistrationOfFirm.sprMinor_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                frmRegistrationOfFirm.sprPartners_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                ' Errors are ignored for the rest of the procedure, so a failure on either
                ' context-menu clear doesn't stop the other.
                On Error Resume Next
                frmRegistrationOfFirm.sprMinor.ContextMenu = Nothing
                frmRegistrationOfFirm.sprPartners.ContextMenu = Nothing


            Else
                frmRegistrationOfFirm.lblAssesseeNo.Text = lnAssesseeNo
                frmRegistrationOfFirm.Show()
                frmRegistrationOfFirm.BringToFront()
            End If
        Else
            frmRegistrationOfFirm.lblAssesseeNo.Text = lnAssesseeNo
            frmRegistrationOfFirm.Show()
            frmRegistrationOfFirm.BringToFront()
        End If
    End Sub
    Private Sub AINApplicationToolStripMenuItem7_Click(sender As Object, e As EventArgs)
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("AIN Application Form")

        Else
        End If
    End Sub
    Private Sub Form10AToolStripMenuItem7_Click(sender As Object, e As EventArgs)
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("Other Form")
        Else

        End If
    End Sub

    Private Sub LetterOfAuthorityToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            ' Uses the same "Other Form" permission as firm registration. A read-only opening
            ' disables preview, print and save.
            strPermission = GetModulePermission("Other Form")
            If strPermission = "Yes" Then
                frmLetterOfAuthority.lblAssesseeNo.Text = lnAssesseeNo
                frmLetterOfAuthority.Show()
                frmLetterOfAuthority.BringToFront()
            ElseIf strPermission = "No" Or strPermission = "" Then
                MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
            ElseIf strPermission = "Read Only" Then
                frmLetterOfAuthority.lblAssesseeNo.Text = lnAssesseeNo
                frmLetterOfAuthority.Show()
                frmLetterOfAuthority.BringToFront()
                frmLetterOfAuthority.btnPreview.Enabled = False
                frmLetterOfAuthority.btnPrint.Enabled = False
                frmLetterOfAuthority.btnSave.Enabled = False
            Else
                frmLetterOfAuthority.lblAssesseeNo.Text = lnAssesseeNo
                frmLetterOfAuthority.Show()
                frmLetterOfAuthority.BringToFront()
            End If
        Else
            frmLetterOfAuthority.lblAssesseeNo.Text = lnAssesseeNo
            frmLetterOfAuthority.Show()
            frmLetterOfAuthority.BringToFront()
        End If
    End Sub

    Private Sub FileTransferApplicationToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("Other Form")
            If strPermission = "Yes" Then
                ' This form is never given the assessee number, so it opens independent of the
                ' selected assessee.
                frmFileTransferApplication.Show()
                frmFileTransferApplication.BringToFront()
            ElseIf strPermission = "No" Or strPermission = "" Then
                MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
            ElseIf strPermission = "Read Only" Then
                frmFileTransferApplication.Show()
                frmFileTransferApplication.BringToFront()
                ' Read-only access disables only preview and print here. Nothing else on this form
                ' is locked by this handler.
                frmFileTransferApplication.btnPreview.Enabled = False
                frmFileTransferApplication.btnPrint.Enabled = False
            Else
                frmFileTransferApplication.Show()
                frmFileTransferApplication.BringToFront()
            End If
        Else
            frmFileTransferApplication.Show()
            frmFileTransferApplication.BringToFront()
        End If
    End Sub

    Private Sub Form10BToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

End Class
