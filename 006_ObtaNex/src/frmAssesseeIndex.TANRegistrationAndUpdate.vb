' Handles the assessee index form's startup follow-up, TAN registration links, field focus styling
' and a scrolling message banner. When the background update check completes, its handler shows
' the messages in the shared GalreRen_TDS module, compares the licence number with the blocked
' list, and moves the licence year range back or forward by one year. It also opens the popup and
' update dialogs. The scroll timer, the mouse handlers on the banner label and the form-level
' currentPosition field work together to move the banner. The TAN registration link picks one of
' two browser flows, and both wait for the page to finish loading before the form is used.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Private Sub bgUpdate_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) _
        Handles bgUpdate.RunWorkerCompleted

        ' Any error before the switch to Resume Next jumps to Err_ at the end, which skips the
        ' licence checks, the worker disposal and both dialogs.
        On Error GoTo Err_

        ' A default message, when present, takes priority over the update message in the status
        ' label.
        If GalreRen_TDS.strDefaultMsg <> "" Then
            lblMsg.Text = GalreRen_TDS.strDefaultMsg
        Else
            lblMsg.Text = GalreRen_TDS.strUpdateMsg
        End If
        ' Starting at the form's width puts the banner just past the right edge. Timerscroll_Tick
        ' then moves it one pixel to the left every 10 ms.
        currentPosition = Width
        Timerscroll.Interval = 10
        Timerscroll.Start()
        lblscrolltext.Text = GalreRen_TDS.ScrollingMsg
        If lblMsg.Text <> "" Then
            System.Windows.Forms.Application.DoEvents()
            timRotateText.Enabled = True
            System.Windows.Forms.Application.DoEvents()
        End If


        ' Normalising Nothing to an empty string keeps the Contains calls below from failing on a
        ' missing licence number.
        If GalreRen_TDS.LicenseTPCRN Is Nothing Then GalreRen_TDS.LicenseTPCRN = ""
        ' The block check runs only for licensed versions that are not already blocked. All other
        ' cases fall to the Else branch, which can only unblock.
        If Not String.IsNullOrEmpty(GalreRen_TDS.strBlockLicenseTPCRN) And GalreRen_TDS.LicenseType = GalreRen_TDS.License_Type.LIC_VERSION And GalreRen_TDS.blnLicenseBlocked = False Then
            ' String.Contains returns true for an empty search string, so the separate empty check
            ' stops a blank licence number from matching every block list.
            If GalreRen_TDS.strBlockLicenseTPCRN.Contains(GalreRen_TDS.LicenseTPCRN) And GalreRen_TDS.LicenseTPCRN <> "" Then
                GalreRen_TDS.blnLicenseBlocked = True
                Dim strSql As String
                ' The update has no Where clause, so it sets LBStatus on every row of
                ' LicenseDetails.
                strSql = "Update LicenseDetails Set LBStatus = 1"
                Connect.RunSql(strSql)
                If GalreRen_TDS.LicenseProduct = GalreRen_TDS.License_Product.ETDS_STANDARD Then
                    GalreRen_TDS.LicenseFY = GalreRen_TDS.LicenseFY.Replace("2019-2020", "2018-2019")
                    GalreRen_TDS.LicenseFY = GalreRen_TDS.LicenseFY.Replace("2018-2019", "2017-2018")
                    GalreRen_TDS.LicenseAY = GalreRen_TDS.LicenseAY.Replace("2020", "2019")
                    GalreRen_TDS.LicenseAY = GalreRen_TDS.LicenseAY.Replace("2019", "2018")
                    MDIParent1.lblLicenseFY.Text = GalreRen_TDS.LicenseFY
                Else
                    ' The first four characters are read as the start year Y, and the range
                    ' becomes (Y-1)-Y. The assessment year is reduced by one to match.
                    GalreRen_TDS.LicenseFY = (Val(GalreRen_TDS.LicenseFY.Substring(0, 4)) - 1) & "-" & GalreRen_TDS.LicenseFY.Substring(0, 4)
                    GalreRen_TDS.LicenseAY = Val(GalreRen_TDS.LicenseAY) - 1
                    MDIParent1.lblLicenseFY.Text = GalreRen_TDS.LicenseFY
                End If

            End If
        Else
            ' Unblocking happens only when the licence was blocked and its number is no longer in
            ' the block list. It reverses the year shift made when blocking.
            If GalreRen_TDS.blnLicenseBlocked = True And GalreRen_TDS.strBlockLicenseTPCRN.Contains(GalreRen_TDS.LicenseTPCRN) = False Then
                GalreRen_TDS.blnLicenseBlocked = False
                Dim strSql As String
                strSql = "Update LicenseDetails Set LBStatus = 0"
                Connect.RunSql(strSql)
                If GalreRen_TDS.LicenseProduct = GalreRen_TDS.License_Product.ETDS_STANDARD Then
                    GalreRen_TDS.LicenseFY = GalreRen_TDS.LicenseFY.Replace("2017-2018", "2018-2019")
                    GalreRen_TDS.LicenseFY = GalreRen_TDS.LicenseFY.Replace("2018-2019", "2019-2020")
                    GalreRen_TDS.LicenseAY = GalreRen_TDS.LicenseAY.Replace("2018", "2019")
                    GalreRen_TDS.LicenseAY = GalreRen_TDS.LicenseAY.Replace("2019", "2020")
                Else
                    ' Substring(5) takes the part after the hyphen as the end year E, so the range
                    ' becomes E-(E+1).
                    GalreRen_TDS.LicenseFY = GalreRen_TDS.LicenseFY.Substring(5) & "-" & (Val(GalreRen_TDS.LicenseFY.Substring(5)) + 1)
                    GalreRen_TDS.LicenseAY = Val(GalreRen_TDS.LicenseAY) + 1
                End If
                MDIParent1.lblLicenseFY.Text = GalreRen_TDS.LicenseFY
                MsgBox("Your License has been Activated for FY." & GalreRen_TDS.LicenseFY)
            End If
        End If
        ' The warning repeats on every completion while the flag stays set, including the run that
        ' just set it.
        If GalreRen_TDS.blnLicenseBlocked = True Then
            MsgBox("Your License blocked for Current FY. You can work only upto previous FY. Contact Fabrikam Softworks", MsgBoxStyle.Critical)
        End If

        bgUpdate.Dispose()

        ' From here on, errors are ignored, so a failure in one dialog does not stop the next.
        On Error Resume Next
        ' The popup needs both a message and a link. ShowDialog blocks until the user closes it.
        If String.IsNullOrEmpty(GalreRen_TDS.PopupMsg) = False And String.IsNullOrEmpty(GalreRen_TDS.PopupLink) = False Then
            frmPopup.ShowDialog()
            frmPopup.BringToFront()
        End If
        ' The update dialog appears only when the update flag is set and at least one of the four
        ' message or link strings has text.
        If GalreRen_TDS.blnUpdateSW = True And (GalreRen_TDS.strDefaultLink <> "" Or GalreRen_TDS.strDefaultLinkDescription <> "" Or GalreRen_TDS.strDefaultMsg <> "" Or GalreRen_TDS.strUpdateMsg <> "") Then
            frmUpdate.ShowDialog()
            frmUpdate.BringToFront()
        End If
Err_:
    End Sub

    ''' <summary>
    ''' Removes older shortcuts from the all-users desktop and the current user's desktop. It then
    ''' adds the current shortcut to the user's desktop and records a setting for it.
    ''' </summary>
    Private Sub CreateShortcutOnDesktop()
        ' The shell object is late bound through COM, so its members are resolved only at run
        ' time.
        Dim objShell As Object = CreateObject("WScript.Shell")
        Dim objShortCut As Object
        Dim linkPath, LinkName As String
        Dim linkPath1 As String

        ' The PUBLIC environment variable points to the shared profile, so this folder is the
        ' desktop seen by all users.
        linkPath = Environment.GetEnvironmentVariable("PUBLIC") & "\Desktop"

        'delete FY 2024-25 shortcut
        LinkName = "GalreRen e-TDS F.Y. 2024-25"
        linkPath1 = linkPath & "\" & LinkName & ".lnk"
        If File.Exists(linkPath1) Then
            File.Delete(linkPath1)
        End If

        'delete FY 2025-26 shortcut
        LinkName = "GalreRen e-TDS F.Y. 2025-26"
        linkPath1 = linkPath & "\" & LinkName & ".lnk"
        If File.Exists(linkPath1) Then
            File.Delete(linkPath1)
        End If

        ' The second pass works on the current user's own desktop. Only this desktop receives the
        ' new shortcut.
        linkPath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        'delete FY 2024-25 shortcut
        LinkName = "GalreRen e-TDS F.Y. 2024-25"
        linkPath1 = linkPath & "\" & LinkName & ".lnk"
        If File.Exists(linkPath1) Then
            File.Delete(linkPath1)
        End If

        'create FY 2025-26 shortcut
        LinkName = "GalreRen e-TDS F.Y. 2025-26"
        linkPath1 = linkPath & "\" & LinkName & ".lnk"
        ' An existing shortcut is left untouched.
        If Not File.Exists(linkPath1) Then
            objShortCut = objShell.CreateShortcut(linkPath & "\" & LinkName & ".lnk")
            objShortCut.TargetPath = objShell.ExpandEnvironmentStrings(Application.StartupPath + "\GalreRen e-TDS 2025.exe")
            objShortCut.WorkingDirectory = objShell.ExpandEnvironmentStrings(Application.StartupPath)
            ' In WshShortcut, window style 3 opens the target maximised.
            objShortCut.WindowStyle = 3
            objShortCut.IconLocation = objShell.ExpandEnvironmentStrings(Application.StartupPath + "\GalreRen e-TDS.ico")
            objShortCut.Save()
        End If
        ' The setting is written whether or not a shortcut was created.
        AddUpdateApplicationSetting("ShortcutFY202526", "Yes")

    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
        Handles lnRenewalRequest.LinkClicked
        ' With Resume Next, failures while opening the renewal form are ignored silently.
        On Error Resume Next
        Dim strTPW As String
        strTPW = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\GalreRen Forms", "TPW", "")
        frmRenewalDetailsNew.Show()
        frmRenewalDetailsNew.BringToFront()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lnkOnlineFiling_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) _
        Handles lnkOnlineFiling.LinkClicked
        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) _
        Handles PictureBox1.Click
        Dim result As Boolean

        ' The second argument is passed as True. The text box colour then signals the result: pink
        ' for a failed check, the usual lavender for a passed one.
        result = CheckTANOnline(txtTAN.Text, True)
        If result = False Then
            txtTAN.BackColor = Color.LightPink
            Exit Sub
        End If
        txtTAN.BackColor = Color.FromArgb(242, 236, 255)

    End Sub


    ''' <summary>
    ''' Shows only the DSC group. It hides every other detail group and gives the DSC group a fixed
    ''' position and size so they do not overlap.
    ''' </summary>
    Private Sub optDSC_CheckedChanged(sender As Object, e As EventArgs) _
        Handles optDSC.CheckedChanged
        Dim grpHeight As Integer
        grpDSC.BringToFront()
        grpAuthorizePerson.Visible = False
        grpBank.Visible = False
        grpGovt.Visible = False
        grpLogin.Visible = False
        grpCIT.Visible = False
        grpReturnStatus.Visible = False

        grpDSC.Visible = True
        grpDSC.Left = 1
        grpDSC.Top = 380
        grpDSC.Width = 671
        grpHeight = 159
        grpDSC.Height = grpHeight

        grpDSC.BringToFront()
    End Sub

    ''' <summary>
    ''' Selecting all on entry lets typed text replace the whole value. The other Enter handlers
    ''' below follow the same pattern.
    ''' </summary>
    Private Sub txtDesignation_Enter(sender As Object, e As EventArgs) _
        Handles txtDesignation.Enter
        txtDesignation.SelectAll()
    End Sub

    Private Sub txtDesignationOfDSCHolder_Enter(sender As Object, e As EventArgs) _
        Handles txtDesignationOfDSCHolder.Enter
        txtDesignationOfDSCHolder.SelectAll()
    End Sub

    Private Sub txtDSCSerialNo_Enter(sender As Object, e As EventArgs) _
        Handles txtDSCSerialNo.Enter
        txtDSCSerialNo.SelectAll()
    End Sub

    Private Sub txtNameOfAuthoritySignatory_Enter(sender As Object, e As EventArgs) _
        Handles txtNameOfAuthoritySignatory.Enter
        txtNameOfAuthoritySignatory.SelectAll()
    End Sub

    Private Sub txtNameOfDSC_Enter(sender As Object, e As EventArgs) _
        Handles txtNameOfDSC.Enter
        txtNameOfDSC.SelectAll()
    End Sub

    ''' <summary>
    ''' Only editable fields turn white on focus, so read-only fields keep their colour. The
    ''' matching Leave handlers restore lavender whatever the ReadOnly state.
    ''' </summary>
    Private Sub txtDesignation_GotFocus(sender As Object, e As EventArgs) _
        Handles txtDesignation.GotFocus
        If txtDesignation.ReadOnly = False Then txtDesignation.BackColor = Color.White
    End Sub

    Private Sub txtDesignationOfDSCHolder_GotFocus(sender As Object, e As EventArgs) _
        Handles txtDesignationOfDSCHolder.GotFocus
        If txtDesignationOfDSCHolder.ReadOnly = False Then txtDesignationOfDSCHolder.BackColor = Color.White
    End Sub

    Private Sub txtDSCSerialNo_GotFocus(sender As Object, e As EventArgs) _
        Handles txtDSCSerialNo.GotFocus
        If txtDSCSerialNo.ReadOnly = False Then txtDSCSerialNo.BackColor = Color.White
    End Sub

    Private Sub txtNameOfAuthoritySignatory_GotFocus(sender As Object, e As EventArgs) _
        Handles txtNameOfAuthoritySignatory.GotFocus
        If txtNameOfAuthoritySignatory.ReadOnly = False Then txtNameOfAuthoritySignatory.BackColor = Color.White
    End Sub

    Private Sub txtNameOfDSC_GotFocus(sender As Object, e As EventArgs) _
        Handles txtNameOfDSC.GotFocus
        If txtNameOfDSC.ReadOnly = False Then txtNameOfDSC.BackColor = Color.White
    End Sub

    Private Sub txtDesignation_Leave(sender As Object, e As EventArgs) _
        Handles txtDesignation.Leave
        txtDesignation.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtDesignationOfDSCHolder_Leave(sender As Object, e As EventArgs) _
        Handles txtDesignationOfDSCHolder.Leave
        txtDesignationOfDSCHolder.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtDSCSerialNo_Leave(sender As Object, e As EventArgs) _
        Handles txtDSCSerialNo.Leave
        txtDSCSerialNo.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtNameOfAuthoritySignatory_Leave(sender As Object, e As EventArgs) _
        Handles txtNameOfAuthoritySignatory.Leave
        txtNameOfAuthoritySignatory.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtNameOfDSC_Leave(sender As Object, e As EventArgs) _
        Handles txtNameOfDSC.Leave
        txtNameOfDSC.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtUserID_Enter(sender As Object, e As EventArgs) _
        Handles txtUserID.Enter
        txtUserID.SelectAll()
    End Sub

    Private Sub txtUserID_GotFocus(sender As Object, e As EventArgs) _
        Handles txtUserID.GotFocus
        If txtUserID.ReadOnly = False Then txtUserID.BackColor = Color.White
    End Sub

    Private Sub txtUserID_Leave(sender As Object, e As EventArgs) _
        Handles txtUserID.Leave
        txtUserID.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub txtDeductorEfilingOtherFormPassword_Enter(sender As Object, e As EventArgs) _
        Handles txtDeductorEfilingOtherFormPassword.Enter
        txtDeductorEfilingOtherFormPassword.SelectAll()
    End Sub

    Private Sub txtDeductorEfilingOtherFormPassword_GotFocus(sender As Object, e As EventArgs) _
        Handles txtDeductorEfilingOtherFormPassword.GotFocus
        If txtDeductorEfilingOtherFormPassword.ReadOnly = False Then txtDeductorEfilingOtherFormPassword.BackColor = Color.White
    End Sub

    Private Sub txtDeductorEfilingOtherFormPassword_Leave(sender As Object, e As EventArgs) _
        Handles txtDeductorEfilingOtherFormPassword.Leave
        txtDeductorEfilingOtherFormPassword.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub lnkRegisterTAN_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) _
        Handles lnkRegisterTAN.LinkClicked

        ' A stored password for uploading other forms is taken as a sign that the deductor is
        ' already registered, so registration is offered only when it is blank.
        If txtDeductorEfilingOtherFormPassword.Text = "" Then
            If LicenseType = License_Type.DEMO_EXPIRED Then
                MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf &
                       "This feature available only with License Version" & vbCrLf &
                       "Pleasse contact Fabrikam Softworks " & vbCrLf & "PhNo. (0000) 5550100 Fax: (0000) 5550101", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            MsgBox("This will redirect you to Income Tax India e-Filing website on Registration Link. Software is linking you to the link provided by income tax e-Filing portal and only populating the required data so that user no need to type it. In case of any error on website you are requested to contact helpdesk of that respective website. ", MsgBoxStyle.OkOnly)
            ' A saved TRACES password skips the question and goes straight to the TRACES login
            ' flow. Otherwise the user's answer chooses between TRACES login and plain e-Filing
            ' registration.
            If txtTRACESPassword.Text <> "" Then
                RegistrationThroughTRACESLogin()
            Else
                If MsgBox("Are you already registered with TRACES?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    RegistrationThroughTRACESLogin()
                Else
                    WebRegistration()
                End If
            End If

        Else
            MsgBox("This deductor might be already register as password for uploading other form is present in login details.")
        End If
    End Sub
    ''' <summary>
    ''' Opens the TRACES e-filing details page in the shared browser form and fills the login form
    ''' with the master's user ID, password and TAN.
    ''' </summary>
    Private Sub RegistrationThroughTRACESLogin()
        On Error GoTo Err_

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Fabrikam Softworks - 0000-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The plain registration flag is cleared and the on-e-filing flag is set later, so other
        ' forms can tell which registration path is active.
        GalreRen_TDS.blnTANRegistration = False
        Dim strUserid As String = txtTracesTANID.Text    'User Id
        Dim strPassword As String = txtTRACESPassword.Text
        If strUserid = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Errors are ignored only after validation. A missing form or element on the page
        ' therefore leaves the fields partly filled instead of showing an error.
        On Error Resume Next
        GalreRen_TDS.blnTANRegistrationOnEFiling = True
        frmWebTDSCPC.Show()
        frmWebTDSCPC.BringToFront()
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/dea/efilingdetl.xhtml")

        ' These loops pump the message queue until the browser is idle and the document is fully
        ' loaded. Without them, the DOM lookups below would run against an empty or partial page.
        While frmWebTDSCPC.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        'autofill form 
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserid.ToString
        ' The page's change handler is called by hand because setting the value from code does not
        ' fire it.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = txtTAN.Text
ExitHere:
        Exit Sub

Err_:
        Resume ExitHere
    End Sub

    ''' <summary>
    ''' Loads the e-Filing registration page into the browser form before showing it. It fills no
    ''' data.
    ''' </summary>
    Private Sub WebRegistration()
        On Error Resume Next
        Const FORM_URL As String = "https://incometaxindiaefiling.gov.in/e-Filing/Registration/RegistrationHome.html"
        frmWeb.WebBrowser1.ScriptErrorsSuppressed = True
        frmWeb.WebBrowser1.Navigate(FORM_URL)

        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        ' The busy and ready-state waits run a second time, so the form is shown only after the
        ' browser reports idle and complete twice in a row.
        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        frmWeb.Show()
        frmWeb.BringToFront()
    End Sub

    Private Sub lblRevised_Click(sender As Object, e As EventArgs) _
        Handles lblRevised.Click

    End Sub

    Private Sub TransferAssesseeToNewGalreRenITToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles TransferAssesseeToNewTaxProITToolStripMenuItem.Click
        frmAddAssesseeToTaxProIT.Show()
        frmAddAssesseeToTaxProIT.BringToFront()

    End Sub

    ''' <summary>
    ''' Hides an assessee by setting HideFlag in the database and then removing the selected row
    ''' from the list.
    ''' </summary>
    Private Sub HideAssesseeToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles HideAssesseeToolStripMenuItem.Click
        Dim selItem As ListViewItem

        If lstList.SelectedItems.Count = 0 Then Exit Sub
        selItem = lstList.SelectedItems(0)
        ' The highlight is applied before the update, so it remains on the row if the update
        ' fails.
        selItem.BackColor = Color.FromArgb(195, 225, 255)

        On Error Resume Next
        Dim cmd As New SqlCommand
        Dim strSql As String

        ' The row is chosen by the shared lnAssesseeNo value, not by data in the selected list
        ' item.
        strSql = "Update TDS_AssesseeInfo Set HideFlag=1 " &
                        "Where AssesseeNo=" & GalreRen_TDS.lnAssesseeNo.ToString

        ' RunSql shows its own error: the row stays in the list when the update did not run.
        If Not Connect.RunSql(strSql) Then Exit Sub
        lstList.Items.Remove(selItem)
    End Sub

    Private Sub UnhideAssesseeToolStripMenuItem_Click(sender As Object, e As EventArgs) _
        Handles UnhideAssesseeToolStripMenuItem.Click
        frmUnhideAsseessee.Show()
        frmUnhideAsseessee.BringToFront()

    End Sub

    Private Sub Button1_Click_2(sender As Object, e As EventArgs)
        frmUpdateProfile.Show()
        frmUpdateProfile.BringToFront()

    End Sub

    ''' <summary>
    ''' The handler is public, so the group list can be reloaded from outside the form as well as by
    ''' the button.
    ''' </summary>
    Public Sub btnRefreshGroup_Click(sender As Object, e As EventArgs) _
        Handles btnRefreshGroup.Click
        LoadGroup()
    End Sub


    Private Sub TimerAutoUpdate_Tick(sender As Object, e As EventArgs) _
        Handles TimerAutoUpdate.Tick
        ' The popup is checked on every tick and shows as a modal dialog each time both message
        ' and link are present and it is not already open.
        If String.IsNullOrEmpty(GalreRen_TDS.PopupMsg) = False And String.IsNullOrEmpty(GalreRen_TDS.PopupLink) = False And frmPopup.Visible = False Then
            frmPopup.ShowDialog()
            frmPopup.BringToFront()
        End If


        ' A version mismatch with an update link shows the update form and stops the timer. An
        ' empty link also stops it. Matching versions with a link keep it ticking.
        If GalreRen_TDS.strSWversion <> GalreRen_TDS.strOnlineVersion And GalreRen_TDS.strAutoUpdateLink <> "" Then
            Application.DoEvents()
            frmUpdate.Show()
            frmUpdate.BringToFront()
            TimerAutoUpdate.Enabled = False
        ElseIf GalreRen_TDS.strAutoUpdateLink = "" Then
            TimerAutoUpdate.Enabled = False
        End If
    End Sub

    Private Sub btnUpdateFreeUserProfile_Click(sender As Object, e As EventArgs) _
        Handles btnUpdateFreeUserProfile.Click
        frmUpdateProfileFreeUser.Show()
        frmUpdateProfileFreeUser.BringToFront()

    End Sub

    ''' <summary>
    ''' The hover and normal looks are both taken from btnImage, from its Image and BackgroundImage
    ''' respectively.
    ''' </summary>
    Private Sub btnUpdateFreeUserProfile_MouseHover(sender As Object, e As EventArgs) _
        Handles btnUpdateFreeUserProfile.MouseHover
        btnUpdateFreeUserProfile.BackgroundImage = btnImage.Image
    End Sub

    Private Sub btnUpdateFreeUserProfile_MouseLeave(sender As Object, e As EventArgs) _
        Handles btnUpdateFreeUserProfile.MouseLeave
        btnUpdateFreeUserProfile.BackgroundImage = btnImage.BackgroundImage
    End Sub

    Private Sub lnkForm16MergeUtility_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) _
           Handles lnkForm16MergeUtility.LinkClicked
        On Error GoTo Err_
        ' Both demo states are refused. Only other licence types can start the merge utility.
        If (LicenseType = License_Type.DEMO_EXPIRED Or LicenseType = License_Type.DEMO_ACTIVE) Then
            MsgBox("This features available with licenced version only", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            Me.Cursor = Cursors.WaitCursor
            ' The executable path is quoted so spaces survive. The argument is the financial year
            ' text from its sixth character on, so "AAAA-BBBB" passes "BBBB".
            Shell((""""c + Application.StartupPath & "\GalreRenForm16MergeUtility.exe" & """" & " " & cboFY.Text.Substring(5)), AppWinStyle.NormalFocus)
        End If
ExitHere:
        ' Shell returns without waiting for the utility, so the wait cursor is reset straight
        ' away.
        Me.Cursor = Cursors.Default
        Exit Sub

Err_:
        MsgBox("Error at frmAssesseeIndex : lnkForm16MergeUtility_LinkClicked " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub
    ''' <summary>
    ''' One handler serves all the product pictures and labels. Each click opens the same enquiry
    ''' page through explorer, and any error is ignored.
    ''' </summary>
    Private Sub picIncomeTax_Click(sender As Object, e As EventArgs) _
        Handles picIncomeTax.Click, lblIncomeTax.Click, lblXBRL.Click, picXBRL.Click, lblGST.Click,
                picGST.Click, lblSignerDigital.Click, picSignerDigital.Click, lblPayroll.Click,
                picPayroll.Click, lblNotifier.Click, picNotifier.Click
        On Error Resume Next
        Shell("explorer   https://www.vendor.example/PurchaseEnquiry.aspx", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub picBSSMS_Click(sender As Object, e As EventArgs) _
        Handles picBSSMS.Click, lblBSSMS.Click

        On Error Resume Next
        Shell("explorer   https://messaging.vendor.example", AppWinStyle.MaximizedFocus)
    End Sub
    Private Sub picTPITCalc_Click(sender As Object, e As EventArgs) _
     Handles picTPITCalc.Click

        On Error Resume Next
        Shell("explorer   https://www.microsoft.com/store/productId/9NBLGGH4XVNB", AppWinStyle.MaximizedFocus)
    End Sub
    Private Sub lnk194Q_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) _
    Handles lnk194Q.LinkClicked
        frmDeducteeStatus194Q_206AB_206AAc.Show()
        frmDeducteeStatus194Q_206AB_206AAc.BringToFront()
    End Sub
    Private Sub lnkPaymentDetails_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) _
      Handles lnkPaymentDetails.LinkClicked

        On Error Resume Next
        Dim strTPW As String
        strTPW = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\GalreRen Forms", "TPW", "")
        frmRenewalDetailsNew.Show()
        frmRenewalDetailsNew.BringToFront()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Moving the mouse off the banner resumes scrolling. The MouseEnter handler below pauses it so
    ''' the text can be read.
    ''' </summary>
    Private Sub lblscrolltext_MouseLeave(sender As Object, e As EventArgs) _
    Handles lblscrolltext.MouseLeave
        Timerscroll.Start()
    End Sub

    Private Sub lblscrolltext_MouseEnter(sender As Object, e As EventArgs) _
    Handles lblscrolltext.MouseEnter
        Timerscroll.Stop()
    End Sub

    ''' <summary>
    ''' Moves the banner one pixel left per tick. Once it has moved fully past the left edge it
    ''' wraps to the form's right edge, so a 300-pixel-wide label wraps when currentPosition drops
    ''' below -300.
    ''' </summary>
    Private Sub Timerscroll_Tick(sender As Object, e As EventArgs) _
    Handles Timerscroll.Tick
        currentPosition -= 1

        lblscrolltext.Left = currentPosition

        If currentPosition < -lblscrolltext.Width Then
            currentPosition = Width
        End If
    End Sub

    Private Sub cboStatus_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles cboStatus.SelectedIndexChanged
        ' Index 0 shows the father's name and Aadhaar fields and narrows the last-name box next to
        ' them. Any other status hides them and widens the box to 516 pixels from x=149.
        If cboStatus.SelectedIndex = 0 Then
            txtLName.Location = New System.Drawing.Point(472, 65)
            txtLName.Width = 195
            lblFatherName.Visible = True
            txtFatherName.Visible = True
            lblAadhaar.Visible = True
            txtAadhaarNo.Visible = True
        Else
            txtLName.Location = New System.Drawing.Point(149, 65)
            txtLName.Width = 516
            txtLName.BringToFront()
            lblFatherName.Visible = False
            txtFatherName.Visible = False
            lblAadhaar.Visible = False
            txtAadhaarNo.Visible = False
        End If
    End Sub

    Private Sub bgWorkAutoUpdateChrome_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorkAutoUpdateChrome.DoWork

        ' Task.Run is not awaited, so DoWork returns at once and the worker completes before the
        ' driver update finishes. Errors inside the task are not seen by the worker.
        System.Threading.Tasks.Task.Run(Function() UpdateChromeDriver(Application.StartupPath))

    End Sub

End Class
