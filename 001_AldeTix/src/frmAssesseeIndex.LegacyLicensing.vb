' Handles the remaining events of the assessee index form and sets up the licensing display at
' startup. Most handlers open another form, launch an external program or web page, or change the
' layout. A few change data: one sets a database flag to hide an assessee, and one fills a login
' page inside frmWebTDSCPC's browser. DoLicensingOld awaits a database license check. It then
' reads the shared license state (LicenseType, LicenseProduct, LicenseFY and several flags) to set
' MDIParent1's status labels, show registration dialogs and start the renewal worker. It also
' turns any unlicensed type into DEMO_EXPIRED, which blocks the TRACES login link and lets only a
' licensed user reach the Form 16 merge link.
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Private Sub RegistrationThroughTRACESLogin()
        ' Only DEMO_EXPIRED is blocked here; an active demo or a licensed user goes on to the
        ' login page.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbNewLine & "Contact Example Software Services - 0000-1234567", MsgBoxStyle.Information)
            Return

        End If
        blnTANRegistration = False
        Dim strUserId As String
        Dim strPassword As String

        strUserId = txtTRACESID.Text
        strPassword = txtTRACESPassword.Text
        ' Either credential being empty stops the method before the browser form is shown, so no
        ' page loads.
        If strUserId = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' From here on, a runtime error does not stop the method: it moves to the next statement.
        ' If a field is not on the loaded page, the remaining fields are still tried.
        On Error Resume Next
        blnTANRegistrationOnEFiling = True
        frmWebTDSCPC.Show()
        frmWebTDSCPC.BringToFront()
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/dea/efilingdetl.xhtml")

        ' The two loops pump window messages until the browser is idle and the page is fully
        ' loaded. Without them, loginForm would not exist yet when the fields below are filled.
        While frmWebTDSCPC.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserId.ToString
        ' Calling onchange after setting the value lets the page's own script react to the user id
        ' as if it had been typed.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
        ' The fields are only filled in; nothing here submits the form, so the user finishes the
        ' login in the browser window.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = txtTAN.Text
    End Sub

    Private Sub TransferAssesseeToNewTaxProITToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransferAssesseeToNewTaxProITToolStripMenuItem.Click
        frmAddAssesseeToTaxProIT.Show()
        frmAddAssesseeToTaxProIT.BringToFront()
    End Sub

    Private Sub HideAssesseeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideAssesseeToolStripMenuItem.Click

        If lstList.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim objItem As ListViewItem = lstList.SelectedItems.Item(0)
        ' The row is tinted before the update runs, so the colour is visible for as long as the
        ' row stays in the list.
        objItem.BackColor = Color.FromArgb(195, 225, 255)
        On Error Resume Next
        Dim cmd As New SqlCommand
        Dim strSql As String
        strSql = "Update TDS_AssesseeInfo Set HideFlag=1 Where AssesseeNo=" & lnAssesseeNo.ToString & ""
        ' RunSql shows its own error: the item stays in the list when the update did not run.
        If Not RunSql(strSql) Then Exit Sub
        lstList.Items.Remove(objItem)

    End Sub

    Private Sub UnhideAssesseeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnhideAssesseeToolStripMenuItem.Click
        frmUnhideAsseessee.Show()
        frmUnhideAsseessee.BringToFront()
    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmUpdateProfile.Show()
        frmUpdateProfile.BringToFront()
    End Sub

    Public Sub btnRefreshGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshGroup.Click
        LoadGroup()
    End Sub

    Private Sub TimerAutoUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAutoUpdate.Tick
        ' The popup needs both a message and a link; either one empty skips it, and so does a
        ' popup that is already open.
        If Not String.IsNullOrEmpty(PopupMsg) And Not String.IsNullOrEmpty(PopupLink) And frmPopup.Visible = False Then
            ' ShowDialog blocks this tick until the popup closes, so BringToFront runs only after
            ' it has closed.
            frmPopup.ShowDialog()
            frmPopup.BringToFront()
        End If

        ' An update is offered only when the local and online versions differ and a link exists.
        ' The timer is then switched off so the update form opens once. With no link the timer
        ' also stops, while equal versions with a link keep it ticking, so the popup check
        ' repeats.
        If strSWversion <> strOnlineVersion And strAutoUpdateLink <> "" Then
            Application.DoEvents()
            frmUpdate.Show()
            frmUpdate.BringToFront()
            TimerAutoUpdate.Enabled = False
        ElseIf strAutoUpdateLink = "" Then
            TimerAutoUpdate.Enabled = False
        End If
    End Sub

    Private Sub btnUpdateFreeUserProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateFreeUserProfile.Click
        frmUpdateProfileFreeUser.Show()
        frmUpdateProfileFreeUser.BringToFront()
    End Sub

    Private Sub btnUpdateFreeUserProfile_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateFreeUserProfile.MouseHover
        ' Hover shows btnImage's Image, and MouseLeave below puts back btnImage's BackgroundImage;
        ' the two handlers swap between these two pictures.
        btnUpdateFreeUserProfile.BackgroundImage = btnImage.Image
    End Sub

    Private Sub btnUpdateFreeUserProfile_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateFreeUserProfile.MouseLeave
        btnUpdateFreeUserProfile.BackgroundImage = btnImage.BackgroundImage

    End Sub


    Private Sub lnkForm16MergeUtility_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkForm16MergeUtility.LinkClicked
        ' The merge utility runs only when the year text is exactly "2026-2027". Any other year
        ' text gets the prompt instead.
        If cboFY.Text = "2026-2027" Then
            If LicenseType = License_Type.DEMO_EXPIRED Or LicenseType = License_Type.DEMO_ACTIVE Then
                MsgBox("This features available with licenced version only", MsgBoxStyle.Information)
                ' The cursor is reset before this early exit, because the reset at the end of the
                ' method is skipped.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            ' If the executable is missing from the startup folder, nothing is launched and no
            ' message appears.
            If File.Exists(Application.StartupPath & "\TaxProForm16MergeUtility.exe") Then
                Process.Start(Application.StartupPath & "\TaxProForm16MergeUtility.exe")
            End If
        Else
            MessageBox.Show("Please select the License Tax Year.")
        End If
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub picIncomeTax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picIncomeTax.Click, lblIncomeTax.Click, lblPayroll.Click, lblGST.Click, lblSignerDigital.Click, lblNotifier.Click, lblXBRL.Click, picPayroll.Click, picGST.Click, picSignerDigital.Click, picNotifier.Click, picXBRL.Click
        On Error Resume Next
        ' One handler serves every product picture and label listed above, and all of them open
        ' the same enquiry page. Shell passes the address to explorer, which opens it in the
        ' default browser. A launch error is ignored.
        Shell("explorer   https://taxpro.example/TaxPro/PurchaseEnquiry.aspx", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub picBSSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBSSMS.Click, picBSSMS.Click
        On Error Resume Next
        Shell("explorer   https://businesssms.example", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub picTPITCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTPITCalc.Click
        On Error Resume Next
        Shell("explorer   https://www.microsoft.com/store/productId/9NBLGGH4XVNB", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lnk194Q_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk194Q.LinkClicked
        frmDeducteeStatus194Q_206AB_206AAc.Show()
        frmDeducteeStatus194Q_206AB_206AAc.BringToFront()
    End Sub

    Private Sub lnkPaymentDetails_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPaymentDetails.LinkClicked
        On Error Resume Next
        Dim strMobileNo As String
        ' The registry read falls back to an empty string when the value is absent.
        strMobileNo = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\TaxPro Forms", "TPW", ""))
        frmRenewalDetailsNew.Show()
        frmRenewalDetailsNew.BringToFront()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lblscrolltext_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblscrolltext.MouseLeave
        Timerscroll.Start() 'Restart timer.
    End Sub

    Private Sub lblscrolltext_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblscrolltext.MouseEnter
        Timerscroll.Stop() 'Stop timer when mouse enters.
    End Sub

    Private Sub Timerscroll_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timerscroll.Tick
        ' The label moves one pixel left per tick.
        currentPosition -= 1 'Shift to the left.
        lblscrolltext.Left = currentPosition 'Set label position to currentPosition variable.

        ' The position resets only after the label's right edge has left the form. Example: with a
        ' width of 300, the reset happens when the position reaches -301, and it jumps back to
        ' Me.Width (say 800). The label itself moves there on the next tick, at 799.
        If currentPosition < -lblscrolltext.Width Then 'When currentPosition goes past the negative Width...
            currentPosition = Me.Width 'Set currentPosition back to beginning.
        End If
    End Sub

    Private Sub cboStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStatus.SelectedIndexChanged
        ' Index 0 puts the surname box on the right, from x 472 to 667, next to the father-name
        ' and Aadhaar fields. Any other status widens it from x 149 to 665 and hides those fields.
        ' Both layouts end near the same right edge.
        If cboStatus.SelectedIndex = 0 Then
            txtLName.Location = New Point(472, 65)
            txtLName.Width = 195
            lblFatherName.Visible = True
            txtFatherName.Visible = True
            lblAadhaar.Visible = True
            txtAadhaarNo.Visible = True
        Else
            txtLName.Location = New Point(149, 65)
            txtLName.Width = 516
            txtLName.BringToFront()
            lblFatherName.Visible = False
            txtFatherName.Visible = False
            lblAadhaar.Visible = False
            txtAadhaarNo.Visible = False
        End If
    End Sub

    Private Sub bgWorkAutoUpdateChrome_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkAutoUpdateChrome.DoWork
        ' The chrome driver update is started as a thread-pool task and not awaited, so DoWork
        ' returns and the worker reports completion before the update finishes.
        Task.Run(Function() UpdateChromeDriver(Application.StartupPath))
    End Sub

    Private Sub optNonRes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNonRes.CheckedChanged

    End Sub


    Private Sub chkNoTAN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoTAN.CheckedChanged
        ' The list is reloaded first. The group filter is then reapplied by calling its handler
        ' directly, but only when the reload left items to filter.
        LoadAssesseeList()
        If lstList.Items.Count > 0 Then
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub PicRestoreBk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicRestoreBk.Click
        frmCopySQLAssessee.Show()
        frmCopySQLAssessee.BringToFront()
    End Sub

    Private Sub cboDeductorType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDeductorType.SelectedIndexChanged
        ' Gender is enabled only for the exact text "Individual/HUF"; every other deductor type
        ' disables it.
        If cboDeductorType.Text = "Individual/HUF" Then
            cboGender.Enabled = True
        Else
            cboGender.Enabled = False
        End If
    End Sub

    Private Sub lnkNewTAXYear_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewTAXYear.LinkClicked
        If ShowDialogMSG("Do you want to open Previous year TDS software ?") = DialogResult.Yes Then
            If File.Exists(Application.StartupPath & "\TaxPro e-TDS 2025.exe") Then
                ' After the previous-year program starts, this application closes itself through
                ' the exit button's handler, called with no sender or arguments.
                Process.Start(Application.StartupPath & "\TaxPro e-TDS 2025.exe")
                btnExit_Click(Nothing, Nothing)
            Else
                MsgBox("Previous year TDS software not found.", MsgBoxStyle.Information)
                Exit Sub

            End If

        End If
    End Sub

    Private Sub frmAssesseeIndex_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' This is a reminder only: clicking the form surface with no year selected shows the
        ' prompt and changes nothing.
        If cboFY.Text = "" Then
            MessageBox.Show("Kindly select the License Tax Year")

        End If
    End Sub

    Private Sub LinkUpdateSW_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkUpdateSW.LinkClicked
        ' Only a No answer stops here; any other result sets the manual-update flag before the
        ' update routine runs.
        If ShowDialogMSG("Do you want to update the software") = DialogResult.No Then Exit Sub
        blnUpdateManually = True
        UpdateSoftwareManually()

    End Sub

    Private Sub txtITDPwd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtITDPwd.TextChanged
        ' Every edit to the ITD password is copied into the other-forms password box, so the two
        ' always match.
        txtDeductorEfilingOtherFormPassword.Text = txtITDPwd.Text

    End Sub

    Private Sub txtITEfilingPassword_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtITEfilingPassword.Click

    End Sub

    Private Sub btnAutoFill_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAutoFill.Click
        ' The button reuses the auto-fill picture's click handler, so both controls behave the
        ' same.
        picAutoFillAssesseeInfo_Click(sender, e)
    End Sub

    Private Sub txtITDPwd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtITDPwd.Leave
        ' On leaving the field, the background is set to the fixed colour RGB 242, 236, 255.
        txtITDPwd.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), System.Int32), CType(CType(236, Byte), System.Int32), CType(CType(255, Byte), System.Int32))

    End Sub

    Private Sub grpAddress_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles grpAddress.Enter

    End Sub

    Private Sub PANVerifyForSelectedAssesseeSingleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PANVerifyForSelectedAssesseeSingleToolStripMenuItem.Click
        frmPANVerify.Show()
        frmPANVerify.BringToFront()
    End Sub

    Private Async Sub DoLicensingOld()
        ' The short delay yields to the caller first, so the code that started this method goes on
        ' before the license check runs.
        Await System.Threading.Tasks.Task.Delay(10)
        Dim objLicenseDtlsCls As New clsLicenseDtls
        ' Everything below reads the license state that this awaited database check leaves behind.
        Await objLicenseDtlsCls.CheckLicenseFromDB(strServerName)
        If LicenseType = License_Type.LIC_VERSION Then
            If LicenseProduct = License_Product.ETDS_PROFESSIONAL Then
                blnETDSStandard = False
                blnETDSCorporate = False
                blnETDSProfessional = True
            End If
            ' A blocked license moves its year strings back one year. For the standard product
            ' this is a fixed text replacement; for other products the year is worked out from the
            ' first four characters.
            If blnLicenseBlocked Then
                MDIParent1.lblLicenseStatus.Text = "License Version[Blocked]"
                MDIParent1.lblExpire.Visible = False
                MDIParent1.lblExpiryDate.Visible = False
                If LicenseProduct = License_Product.ETDS_STANDARD Then
                    LicenseFY = LicenseFY.Replace("2019-2020", "2018-2019")
                    LicenseAY = LicenseAY.Replace("2020", "2019")
                Else
                    ' Example: "2025-2026" becomes "2024-2025", and an assessment year of "2026"
                    ' becomes 2025.
                    LicenseFY = Val(LicenseFY.Substring(0, 4)) - 1 & "-" & LicenseFY.Substring(0, 4)
                    LicenseAY = Val(LicenseAY) - 1
                End If
            Else
                MDIParent1.lblLicenseStatus.Text = "License Version"
                MDIParent1.lblExpire.Visible = False
                MDIParent1.lblExpiryDate.Visible = False
            End If
        ElseIf LicenseType = License_Type.DEMO_EXPIRED Then

            ' An expired demo on a standalone standard install is shown as the free version. Any
            ' other expired demo gets the registration dialog as a modal window.
            If blnETDSStandard And Not blnClient Then
                MDIParent1.lblLicenseStatus.Text = "Free Version"
                MDIParent1.lblExpire.Visible = False
                MDIParent1.lblExpiryDate.Visible = False
                MDIParent1.lblLicenseProduct.Text = "TaxPro e-TDS"
                MDIParent1.lblLicenseFY.Text = strPreviousFinancialYear & "," & strCurrentFinancialYear
            Else
                MDIParent1.lblLicenseStatus.Text = "Demo Expired"
                MDIParent1.lblExpire.Visible = True
                MDIParent1.lblExpiryDate.Visible = True
                frmRegistrationNew.Visible = True
                frmRegistrationNew.ShowDialog()
                frmRegistrationNew.BringToFront()
            End If
        Else
            If blnETDSStandard And Not blnClient Then
                MDIParent1.lblLicenseStatus.Text = "Free Version"
                MDIParent1.lblExpire.Visible = False
                MDIParent1.lblExpiryDate.Visible = False
                MDIParent1.lblLicenseProduct.Text = "TaxPro e-TDS"
                MDIParent1.lblLicenseFY.Text = strPreviousFinancialYear & "," & strCurrentFinancialYear
            Else
                ' For an active demo that is not a standalone standard install, the registration
                ' dialog is modal. The status labels below are set only after it closes.
                frmRegistrationNew.ShowDialog()
                MDIParent1.lblLicenseStatus.Text = "Demo Version"
                MDIParent1.lblExpire.Visible = True
                MDIParent1.lblExpiryDate.Visible = True
            End If
        End If

        If LicenseProduct.ToString <> "" Then

            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MDIParent1.lblLicenseProduct.Text = "TaxPro e-TDS"
                    ' A non-empty TPCRN is added in brackets after the user id, for example "User
                    ' Id : U1 (T1)"; otherwise only the user id is shown.
                    If LicenseTPCRN <> "" Then
                        MDIParent1.lblTPCRN.Text = "User Id : " & LicenseUserId & " (" & LicenseTPCRN & ")"
                    Else
                        MDIParent1.lblTPCRN.Text = "User Id : " & LicenseUserId
                    End If
                Case License_Product.ETDS_PROFESSIONAL
                    MDIParent1.lblLicenseProduct.Text = "TaxPro e-TDS Professional"
                    If LicenseTPCRN <> "" Then
                        MDIParent1.lblTPCRN.Text = "User Id : " & LicenseUserId & " (" & LicenseTPCRN & ")"
                    Else
                        MDIParent1.lblTPCRN.Text = "User Id : " & LicenseUserId
                    End If

                Case License_Product.ETDS_CORPORATE
                    MDIParent1.lblLicenseProduct.Text = "TaxPro e-TDS Corporate"
                    If LicenseTPCRN <> "" Then
                        MDIParent1.lblTPCRN.Text = "User Id : " & LicenseUserId & " (" & LicenseTPCRN & ")"
                    Else
                        MDIParent1.lblTPCRN.Text = "User Id : " & LicenseUserId
                    End If

                Case Else
                    ' For a standalone standard install, the empty branch leaves the product label
                    ' set earlier unchanged.
                    If blnETDSStandard And Not blnClient Then
                    Else
                        MDIParent1.lblLicenseProduct.Text = "Not Available"
                        MDIParent1.lblTPCRN.Text = "TPCRN : Demo"

                    End If

            End Select
        End If

        ' Every type other than LIC_VERSION shows the single-user notice and is then forced to
        ' DEMO_EXPIRED. That later blocks the TRACES login link, and the Form 16 merge link is
        ' also closed to it.
        If LicenseType <> License_Type.LIC_VERSION Then
            ShowErrorMessage("TaxPro e-TDS Free Version or Demo Version can be used only in Single User. To use s/w in LAN Version Purchase or Upgrade your license to LAN Version. Please contact to TaxPro Support 0000-1234567")
            LicenseType = License_Type.DEMO_EXPIRED
        End If

        If LicenseType = License_Type.LIC_VERSION And Not blnLicenseBlocked Then
            ' The renewal worker starts only for a licensed, unblocked installation.
            bgRenewal.RunWorkerAsync()
        End If

        If blnETDSStandard And LicenseType <> License_Type.LIC_VERSION Then
            ' Free registration is asked for when the user is not marked "Yes" or the stored
            ' mobile number is not exactly 10 characters. The length is checked again after the
            ' dialog closes, and only a 10-character number shows the profile button.
            If strRegisteredFreeUser <> "Yes" Or strRegisteredMobileNo.Length <> 10 Then
                frmRegisterFreeLicense.ShowDialog()
                frmRegisterFreeLicense.BringToFront()
            End If
            If strRegisteredMobileNo.Length = 10 Then
                Me.btnUpdateFreeUserProfile.Visible = True
            End If
        End If

        If LicenseFY <> "" Then
            MDIParent1.lblLicenseFY.Text = LicenseFY
        End If

        If LicenseFY <> "" Then
            ' The renewal link is hidden when the license year text contains the first year listed
            ' in cboFY. Example: a license year of "2026-2027" hides it when that is the first
            ' item.
            If LicenseFY.Contains(Me.cboFY.Items(0)) Then
                lnRenewalRequest.Visible = False
            End If
        End If
    End Sub
End Class
