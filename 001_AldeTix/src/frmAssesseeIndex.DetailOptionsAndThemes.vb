' Manages the assessee index form's look and navigation: remembering and applying background
' themes, hover images for the toolbar icons, focus colours for input fields, which detail panel
' is shown, and function-key shortcuts. A preset theme starts in
' ApplyPresetThemesToolStripMenuItem_Click, which opens grpThemes. Double-clicking a thumbnail
' stores its Tag number per computer through UpdateThemeIndex, then hands the image to ApplyTheme.
' The option buttons share one layout slot, so each handler hides the other detail groups before
' placing its own. ChangeDateFormat changes the current thread's culture, so dates formatted later
' on that thread use day/month/year.
Option Explicit On
Imports System.Globalization
Imports System.Threading

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps one ThemeIndex row per computer name: it reads that name's rows first, inserts a row
    ''' when none exist, and otherwise updates Theme on the existing rows.
    ''' </summary>
    Private Sub UpdateThemeIndex(ByVal intIndex As Short)
        Dim dt As DataTable
        Dim Sql1 As String
        ' Single quotes in the computer name are doubled so the name stays inside the SQL literal;
        ' a name PC'1 is sent as 'PC''1'.
        Sql1 = "Select * From ThemeIndex Where ComputerName ='" & My.Computer.Name.Replace("'", "''") & "'"
        dt = Connect.GetTable(Sql1)
        Dim blnFlag As Boolean = False
        ' An empty result is the only case that inserts, so the first theme chosen on a machine
        ' creates its row and later choices overwrite it.
        If dt.Rows.Count = 0 Then
            blnFlag = True
        End If
        If blnFlag = True Then 'No record Found, add new record
            Sql1 = "Insert INTO ThemeIndex (ComputerName,Theme) Values('" & My.Computer.Name.Replace("'", "''") & "', " & intIndex.ToString & ")"
        Else 'Update existing 
            Sql1 = "Update ThemeIndex Set Theme=" & intIndex.ToString & " Where ComputerName='" & My.Computer.Name.Replace("'", "''") & "'"
        End If
        Connect.RunSql(Sql1)
    End Sub

    ''' <summary>
    ''' Each toolbar icon has a MouseOver twin: hovering the plain picture hides it and shows the
    ''' twin, and the twin's MouseLeave swaps them back.
    ''' </summary>
    Private Sub picMaster_MouseHover(sender As Object, e As EventArgs) Handles picMaster.MouseHover
        picMasterMouseOver.Visible = True
        picMaster.Visible = False
    End Sub

    ''' <summary>
    ''' Also wired to the hover twin, because while the twin is shown it is the control that gets
    ''' the click.
    ''' </summary>
    Private Sub picSetting_Click(sender As Object, e As EventArgs) Handles picSetting.Click, picSettingMouseOver.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim Permission As String = ""
            ' The permission check runs only when password security is on and the user is not
            ' "Admin"; otherwise the settings form opens with no limits.
            Permission = GetModulePermission("Application Setting")
            Select Case Permission
                Case "Yes"
                    frmApplicationSetting.Show()
                    frmApplicationSetting.BringToFront()
                ' A missing permission ("") is handled like an explicit "No", and the form is
                ' never opened.
                Case "No", ""
                    MsgBox("You don't have permission for Application/Database Setting. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ' Read Only opens the form but disables OK, database-list creation and browsing,
                ' and locks the shared path text, so settings can be viewed but not saved.
                Case "Read Only"
                    frmApplicationSetting.Show()
                    frmApplicationSetting.BringToFront()
                    frmApplicationSetting.btnOk.Enabled = False
                    frmApplicationSetting.btnCreateDatabaseList.Enabled = False
                    frmApplicationSetting.btnBrowse.Enabled = False
                    frmApplicationSetting.txtSharedPath.ReadOnly = True
                ' Any other permission text opens the form with full access, the same as "Yes".
                Case Else
                    frmApplicationSetting.Show()
                    frmApplicationSetting.BringToFront()
            End Select
        Else

            frmApplicationSetting.Show()
            frmApplicationSetting.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' The settings hover also shows pnlSettingMouseOver, so its MouseLeave must hide that panel as
    ''' well.
    ''' </summary>
    Private Sub picSetting_MouseHover(sender As Object, e As EventArgs) Handles picSetting.MouseHover
        picSettingMouseOver.Visible = True
        pnlSettingMouseOver.Visible = True
        picSetting.Visible = False
    End Sub

    Private Sub picDelete_MouseHover(sender As Object, e As EventArgs) Handles picDelete.MouseHover
        picDeleteMouseOver.Visible = True
        picDelete.Visible = False
    End Sub

    Private Sub picWinCalc_MouseHover(sender As Object, e As EventArgs) Handles picWinCalc.MouseHover
        picWinCalcMouseOver.Visible = True
        picWinCalc.Visible = False
    End Sub

    ''' <summary>
    ''' Starts the executable from the application's startup folder with normal focus.
    ''' </summary>
    Private Sub picTPCalc_Click(sender As Object, e As EventArgs) Handles picTPCalc.Click, picTPCalcMouseOver.Click
        ' With On Error Resume Next, a missing or failing executable gives no message and the
        ' click simply does nothing.
        On Error Resume Next
        Shell(Application.StartupPath & "\TaxPro Calc.exe", AppWinStyle.NormalFocus)
    End Sub

    Private Sub picTPCalc_MouseHover(sender As Object, e As EventArgs) Handles picTPCalc.MouseHover
        picTPCalcMouseOver.Visible = True
        picTPCalc.Visible = False
    End Sub

    Private Sub picHelp_MouseHover(sender As Object, e As EventArgs) Handles picHelp.MouseHover
        picHelpMouseOver.Visible = True
        picHelp.Visible = False
    End Sub

    Private Sub picLiveUpdate_MouseHover(sender As Object, e As EventArgs) Handles picLiveUpdate.MouseHover
        picLiveUpdateMouseOver.Visible = True
        picLiveUpdate.Visible = False
    End Sub

    Private Sub picAutoBAckup_MouseHover(sender As Object, e As EventArgs) Handles picAutoBAckup.MouseHover
        picAutoBackupMouseover.Visible = True
        picAutoBAckup.Visible = False
    End Sub

    Private Sub picAbout_MouseHover(sender As Object, e As EventArgs) Handles picAbout.MouseHover
        picAboutMouseOver.Visible = True
        picAbout.Visible = False
    End Sub

    ''' <summary>
    ''' The restore is bound to the twin's MouseLeave because the plain picture is hidden while the
    ''' pointer is over the twin.
    ''' </summary>
    Private Sub picMasterMouseOver_MouseLeave(sender As Object, e As EventArgs) Handles picMasterMouseOver.MouseLeave
        picMasterMouseOver.Visible = False
        picMaster.Visible = True
    End Sub

    Private Sub picAboutMouseOver_MouseLeave(sender As Object, e As EventArgs) Handles picAboutMouseOver.MouseLeave
        picAboutMouseOver.Visible = False
        picAbout.Visible = True
    End Sub

    Private Sub picAutoBackupMouseover_MouseLeave(sender As Object, e As EventArgs) Handles picAutoBackupMouseover.MouseLeave
        picAutoBackupMouseover.Visible = False
        picAutoBAckup.Visible = True
    End Sub

    Private Sub picSettingMouseOver_MouseLeave(sender As Object, e As EventArgs) Handles picSettingMouseOver.MouseLeave
        picSettingMouseOver.Visible = False
        pnlSettingMouseOver.Visible = False
        picSetting.Visible = True
    End Sub

    Private Sub picDeleteMouseOver_MouseLeave(sender As Object, e As EventArgs) Handles picDeleteMouseOver.MouseLeave
        picDeleteMouseOver.Visible = False
        picDelete.Visible = True
    End Sub

    Private Sub picWinCalcMouseOver_MouseLeave(sender As Object, e As EventArgs) Handles picWinCalcMouseOver.MouseLeave
        picWinCalcMouseOver.Visible = False
        picWinCalc.Visible = True
    End Sub

    Private Sub picTPCalcMouseOver_MouseLeave(sender As Object, e As EventArgs) Handles picTPCalcMouseOver.MouseLeave
        picTPCalcMouseOver.Visible = False
        picTPCalc.Visible = True
    End Sub

    Private Sub picHelpMouseOver_MouseLeave(sender As Object, e As EventArgs) Handles picHelpMouseOver.MouseLeave
        picHelpMouseOver.Visible = False
        picHelp.Visible = True
    End Sub

    Private Sub picLiveUpdateMouseOver_MouseLeave(sender As Object, e As EventArgs) Handles picLiveUpdateMouseOver.MouseLeave
        picLiveUpdateMouseOver.Visible = False
        picLiveUpdate.Visible = True
    End Sub

    ''' <summary>
    ''' The PAN box selects its text on entry, turns white when it is editable, and goes back to
    ''' lavender (242, 236, 255) on leaving, whatever its ReadOnly state.
    ''' </summary>
    Private Sub txtPAN_Enter(sender As Object, e As EventArgs) Handles txtPAN.Enter
        txtPAN.SelectAll()
    End Sub

    Private Sub txtPAN_GotFocus(sender As Object, e As EventArgs) Handles txtPAN.GotFocus
        If txtPAN.ReadOnly = False Then
            txtPAN.BackColor = Color.White
        End If
    End Sub

    Private Sub txtPAN_Leave(sender As Object, e As EventArgs) Handles txtPAN.Leave
        txtPAN.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    ''' <summary>
    ''' Loads a user-chosen image file as the background of the form and thirteen group boxes.
    ''' Unlike the preset thumbnails, this choice is not written to ThemeIndex. It also does not
    ''' touch the buttons or grpOption that ApplyTheme covers.
    ''' </summary>
    Private Sub ApplyThemeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApplyThemeToolStripMenuItem.Click
        ' Any failing statement, such as a load that cannot read the file, is skipped and the next
        ' line runs.
        On Error Resume Next
        Dim Theme As OpenFileDialog = New OpenFileDialog()
        Theme.Filter = "Image files (*.png)|*.png|All files (*.*)|*.*"
        Theme.ShowDialog()
        ' Each control gets its own Image.FromFile call, so the file is read once for each of the
        ' fourteen assignments.
        Me.BackgroundImage = Image.FromFile(Theme.FileName)
        grpIndex.BackgroundImage = Image.FromFile(Theme.FileName)
        grpReturnStatus.BackgroundImage = Image.FromFile(Theme.FileName)
        grpBank.BackgroundImage = Image.FromFile(Theme.FileName)
        grpAuthorizePerson.BackgroundImage = Image.FromFile(Theme.FileName)
        grpGovt.BackgroundImage = Image.FromFile(Theme.FileName)
        grpLogin.BackgroundImage = Image.FromFile(Theme.FileName)
        grpCIT.BackgroundImage = Image.FromFile(Theme.FileName)
        grpToolbar.BackgroundImage = Image.FromFile(Theme.FileName)
        grpComputation.BackgroundImage = Image.FromFile(Theme.FileName)
        grpCtl.BackgroundImage = Image.FromFile(Theme.FileName)
        grpNormal.BackgroundImage = Image.FromFile(Theme.FileName)
        grpAlt.BackgroundImage = Image.FromFile(Theme.FileName)
        grpSearch.BackgroundImage = Image.FromFile(Theme.FileName)
    End Sub


    ''' <summary>
    ''' Every target receives the same Image object, so all of them show one shared instance and are
    ''' not given separate copies.
    ''' </summary>
    Private Sub ApplyTheme(ByVal imgImage As Image)
        Me.BackgroundImage = imgImage
        grpIndex.BackgroundImage = imgImage
        grpReturnStatus.BackgroundImage = imgImage
        grpBank.BackgroundImage = imgImage
        grpAuthorizePerson.BackgroundImage = imgImage
        grpGovt.BackgroundImage = imgImage
        grpLogin.BackgroundImage = imgImage
        grpCIT.BackgroundImage = imgImage
        grpToolbar.BackgroundImage = imgImage
        grpComputation.BackgroundImage = imgImage
        grpCtl.BackgroundImage = imgImage
        grpNormal.BackgroundImage = imgImage
        grpAlt.BackgroundImage = imgImage
        grpSearch.BackgroundImage = imgImage

        ' The five action buttons and grpOption are themed here, but RemoveTheme does not clear
        ' them.
        btnAdd.BackgroundImage = imgImage
        btnModify.BackgroundImage = imgImage
        btnSave.BackgroundImage = imgImage
        btnCancel.BackgroundImage = imgImage
        btnTDSComputation.BackgroundImage = imgImage
        grpOption.BackgroundImage = imgImage
    End Sub

    ''' <summary>
    ''' Clears the background of the form and the same thirteen group boxes that the file-based menu
    ''' sets. The buttons and grpOption keep whatever image ApplyTheme last gave them.
    ''' </summary>
    Private Sub RemoveTheme()
        Me.BackgroundImage = Nothing
        grpIndex.BackgroundImage = Nothing
        grpReturnStatus.BackgroundImage = Nothing
        grpBank.BackgroundImage = Nothing
        grpAuthorizePerson.BackgroundImage = Nothing
        grpGovt.BackgroundImage = Nothing
        grpLogin.BackgroundImage = Nothing
        grpCIT.BackgroundImage = Nothing
        grpToolbar.BackgroundImage = Nothing
        grpComputation.BackgroundImage = Nothing
        grpCtl.BackgroundImage = Nothing
        grpNormal.BackgroundImage = Nothing
        grpAlt.BackgroundImage = Nothing
        grpSearch.BackgroundImage = Nothing
    End Sub

    ''' <summary>
    ''' Choosing a preset saves the thumbnail's Tag number, copies its image to btnImage, applies it
    ''' everywhere and closes the picker; picBG2 to picBG5 repeat this with their own Tag and image.
    ''' </summary>
    Private Sub picBG1_DoubleClick(sender As Object, e As EventArgs) Handles picBG1.DoubleClick
        ' Val reads the leading number of the Tag, so a Tag of "3" gives 3.0, which is then passed
        ' as the Short 3 and stored as Theme=3.
        UpdateThemeIndex(Val(picBG1.Tag))
        btnImage.BackgroundImage = picBG1.BackgroundImage
        btnImage.BackgroundImageLayout = ImageLayout.Stretch
        ' The image is read back from btnImage, so btnImage holds the current theme image that
        ' ApplyTheme spreads to the other controls.
        ApplyTheme(btnImage.BackgroundImage)
        grpThemes.Visible = False
    End Sub
    Private Sub picBG2_DoubleClick(sender As Object, e As EventArgs) Handles picBG2.DoubleClick
        UpdateThemeIndex(Val(picBG2.Tag))
        btnImage.BackgroundImage = picBG2.BackgroundImage
        btnImage.BackgroundImageLayout = ImageLayout.Stretch
        ApplyTheme(btnImage.BackgroundImage)
        grpThemes.Visible = False
    End Sub

    Private Sub picBG3_DoubleClick(sender As Object, e As EventArgs) Handles picBG3.DoubleClick
        UpdateThemeIndex(Val(picBG3.Tag))
        btnImage.BackgroundImage = picBG3.BackgroundImage
        btnImage.BackgroundImageLayout = ImageLayout.Stretch
        ApplyTheme(btnImage.BackgroundImage)
        grpThemes.Visible = False
    End Sub

    Private Sub picBG4_DoubleClick(sender As Object, e As EventArgs) Handles picBG4.DoubleClick
        UpdateThemeIndex(Val(picBG4.Tag))
        btnImage.BackgroundImage = picBG4.BackgroundImage
        btnImage.BackgroundImageLayout = ImageLayout.Stretch
        ApplyTheme(btnImage.BackgroundImage)
        grpThemes.Visible = False
    End Sub

    Private Sub picBG5_DoubleClick(sender As Object, e As EventArgs) Handles picBG5.DoubleClick
        UpdateThemeIndex(Val(picBG5.Tag))
        btnImage.BackgroundImage = picBG5.BackgroundImage
        btnImage.BackgroundImageLayout = ImageLayout.Stretch
        ApplyTheme(btnImage.BackgroundImage)
        grpThemes.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the thumbnail picker at a fixed 401 x 110 size and brings it above the other controls;
    ''' a double-click on a thumbnail or btnClose hides it again.
    ''' </summary>
    Public Sub ApplyPresetThemesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApplyPresetThemesToolStripMenuItem.Click
        grpThemes.Visible = True
        grpThemes.Width = 401
        grpThemes.Height = 110
        grpThemes.BringToFront()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        grpThemes.Visible = False
    End Sub

    ''' <summary>
    ''' Each option handler hides the other detail groups, then places its own group at the common
    ''' slot (left 1, top 372, width 671). Checked is not tested, so the layout also runs when an
    ''' option is being cleared.
    ''' </summary>
    Private Sub optTDSReturn_CheckedChanged(sender As Object, e As EventArgs) Handles optTDSReturn.CheckedChanged
        grpReturnStatus.BringToFront()
        grpAuthorizePerson.Visible = False
        grpBank.Visible = False
        grpGovt.Visible = False
        grpLogin.Visible = False
        grpCIT.Visible = False
        ' grpDSC is hidden by every option handler here, and none of them shows it.
        grpDSC.Visible = False
        grpReturnStatus.Visible = True
        grpReturnStatus.Left = 1
        grpReturnStatus.Top = 372
        grpReturnStatus.Width = 671
        Dim intH As Short
        intH = 159
        ' The height is set before and after BringToFront, so the group ends at 159 whichever
        ' order is used.
        grpReturnStatus.Height = intH
        grpReturnStatus.BringToFront()
        grpReturnStatus.Height = intH
    End Sub

    ''' <summary>
    ''' Same layout as the return-status option, but it shows grpBank.
    ''' </summary>
    Private Sub optBank_CheckedChanged(sender As Object, e As EventArgs) Handles optBank.CheckedChanged
        grpBank.BringToFront()
        'Authorised Signatory
        grpAuthorizePerson.Visible = False
        'Bank Details.
        grpBank.Visible = True
        'Ack/CIN from Govt
        grpGovt.Visible = False
        'Departmental User Account
        grpLogin.Visible = False
        'Departmental Digital Signature
        grpDSC.Visible = False
        'Company Income Tax Details.
        grpCIT.Visible = False
        'Return Status
        grpReturnStatus.Visible = False
        'Digital Signature
        grpDSC.Visible = False
        grpBank.Left = 1
        grpBank.Top = 372
        grpBank.Width = 671
        Dim intH As Short
        intH = 159
        grpBank.Height = intH
        grpBank.BringToFront()
    End Sub

    ''' <summary>
    ''' Shows the authorised signatory group in the shared slot and hides the rest.
    ''' </summary>
    Private Sub optAuthorize_CheckedChanged(sender As Object, e As EventArgs) Handles optAuthorize.CheckedChanged
        grpAuthorizePerson.BringToFront()
        'Authorised Signatory
        grpAuthorizePerson.Visible = True
        'Bank Details.
        grpBank.Visible = False
        'Ack/CIN from Govt
        grpGovt.Visible = False
        'Digital Signature
        grpDSC.Visible = False
        'Departmental User Account
        grpLogin.Visible = False
        'Company Income Tax Details.
        grpCIT.Visible = False
        'Return Status
        grpReturnStatus.Visible = False
        'Digital Signature
        grpDSC.Visible = False
        grpAuthorizePerson.Left = 1
        grpAuthorizePerson.Top = 372
        grpAuthorizePerson.Width = 671
        Dim intH As Short
        intH = 159
        grpAuthorizePerson.Height = intH
        grpAuthorizePerson.BringToFront()
    End Sub

    ''' <summary>
    ''' Shows grpGovt in the shared slot and hides the other detail groups.
    ''' </summary>
    Private Sub optGovt_CheckedChanged(sender As Object, e As EventArgs) Handles optGovt.CheckedChanged
        grpGovt.BringToFront()
        'Authorised Signatory
        grpAuthorizePerson.Visible = False
        'Bank Details.
        grpBank.Visible = False
        'Ack/CIN from Govt
        grpGovt.Visible = True
        'Departmental User Account
        grpLogin.Visible = False
        'Digital Signature
        grpDSC.Visible = False
        'Company Income Tax Details.
        grpCIT.Visible = False
        'Return Status
        grpReturnStatus.Visible = False
        grpGovt.Left = 1
        grpGovt.Top = 372
        grpGovt.Width = 671
        Dim intH As Short
        intH = 159
        grpGovt.Height = intH
        grpGovt.BringToFront()
    End Sub

    Private Sub optLogin_CheckedChanged(sender As Object, e As EventArgs) Handles optLogin.CheckedChanged
        grpLogin.BringToFront()
        'Authorised Signatory
        grpAuthorizePerson.Visible = False
        'Bank Details.
        grpBank.Visible = False
        'Ack/CIN from Govt
        grpGovt.Visible = False
        'Departmental User Account
        grpLogin.Visible = True
        'Company Income Tax Details.
        grpCIT.Visible = False
        'Return Status
        grpReturnStatus.Visible = False
        'Digital Signature
        grpDSC.Visible = False
        ' The login group sits 3 pixels lower and 1 pixel taller (top 375, height 160) than the
        ' other detail groups.
        grpLogin.Left = 1
        grpLogin.Top = 375
        grpLogin.Width = 671
        Dim intH As Short
        intH = 160
        grpLogin.Height = intH
        grpLogin.BringToFront()
    End Sub

    ''' <summary>
    ''' Shows grpCIT in the shared slot with the standard 159-pixel height.
    ''' </summary>
    Private Sub optCIT_CheckedChanged(sender As Object, e As EventArgs) Handles optCIT.CheckedChanged
        grpCIT.BringToFront()
        'Authorised Signatory
        grpAuthorizePerson.Visible = False
        'Bank Details.
        grpBank.Visible = False
        'Ack/CIN from Govt
        grpGovt.Visible = False
        'Departmental User Account
        grpLogin.Visible = False
        'Company Income Tax Details.
        grpCIT.Visible = True
        'Return Status
        grpReturnStatus.Visible = False
        'Digital Signature
        grpDSC.Visible = False
        grpCIT.Left = 1
        grpCIT.Top = 372
        grpCIT.Width = 671
        Dim intH As Short
        intH = 159
        grpCIT.Height = intH
        grpCIT.BringToFront()
    End Sub

    ''' <summary>
    ''' The date-of-birth and mskTAD masked boxes use the same focus colours as the PAN box: white
    ''' while being edited when not read-only, lavender after leaving.
    ''' </summary>
    Private Sub mskDOB_Enter(sender As Object, e As EventArgs) Handles mskDOB.Enter
        mskDOB.SelectAll()
    End Sub
    Private Sub mskDOB_GotFocus(sender As Object, e As EventArgs) Handles mskDOB.GotFocus
        If mskDOB.ReadOnly = False Then
            mskDOB.BackColor = Color.White
        End If
    End Sub

    Private Sub mskTAD_Leave(sender As Object, e As EventArgs) Handles mskTAD.Leave
        mskTAD.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub mskTAD_Enter(sender As Object, e As EventArgs) Handles mskTAD.Enter
        mskTAD.SelectAll()
    End Sub
    Private Sub mskTAD_GotFocus(sender As Object, e As EventArgs) Handles mskTAD.GotFocus
        If mskTAD.ReadOnly = False Then
            mskTAD.BackColor = Color.White
        End If
    End Sub
    Private Sub mskDOB_Leave(sender As Object, e As EventArgs) Handles mskDOB.Leave
        mskDOB.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub cboStatus_Enter(sender As Object, e As EventArgs) Handles cboStatus.Enter
        cboStatus.SelectAll()
    End Sub
    ''' <summary>
    ''' The status combo checks Enabled, not ReadOnly, before turning white, because a ComboBox has
    ''' no ReadOnly property.
    ''' </summary>
    Private Sub cboStatus_GotFocus(sender As Object, e As EventArgs) Handles cboStatus.GotFocus
        If cboStatus.Enabled = True Then
            cboStatus.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Delete clears the choice: SelectedIndex -1 leaves no item selected.
    ''' </summary>
    Private Sub cboStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboStatus.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboStatus.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Maps F1 to F12 to the matching label or picture click handlers and passes the key event
    ''' through as their arguments. F3 goes to picMaster_Click and F12 to picAbout_Click. The form
    ''' sees these keys while a child control has focus only when KeyPreview is on.
    ''' </summary>
    Private Sub frmAssesseeIndex_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only Ctrl and Alt are tested, so Shift+F5 still acts like F5, while Ctrl+F5 or Alt+F5
        ' does nothing here.
        If e.Control = False And e.Alt = False Then
            Select Case e.KeyCode
                Case Keys.F1
                    Call lblF1_Click(sender, e)
                Case Keys.F2
                    Call lblF2_Click(sender, e)
                Case Keys.F3
                    Call picMaster_Click(sender, e)
                Case Keys.F4
                    Call lblF4_Click(sender, e)
                Case Keys.F5
                    Call lblF5_Click(sender, e)
                Case Keys.F6
                    Call lblF6_Click(sender, e)
                Case Keys.F7
                    Call lblF7_Click(sender, e)
                Case Keys.F8
                    Call lblF8_Click(sender, e)
                Case Keys.F9
                    Call lblF9_Click(sender, e)
                Case Keys.F10
                    Call lblF10_Click(sender, e)
                Case Keys.F11
                    Call lblF11_Click(sender, e)
                Case Keys.F12
                    Call picAbout_Click(sender, e)
            End Select
        End If
        ' Ctrl+Alt+X opens the bulk deletion tool as a modal dialog, so the form waits until it is
        ' closed.
        If e.Control = True And e.Alt = True Then
            If e.KeyCode = Keys.X Then
                Call frmBulkAssesseeDeletionTool.ShowDialog()
                frmBulkAssesseeDeletionTool.BringToFront()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the current thread's short date pattern to dd/MM/yyyy, so day 5 of month 3 prints as
    ''' "05/03/" and then the four-digit year. Other threads keep their own culture.
    ''' </summary>
    Private Sub ChangeDateFormat()
        On Error Resume Next
        ' A new CultureInfo is built from the current culture's name because the thread's current
        ' culture object may be read-only and cannot take the new pattern.
        Dim culture As New CultureInfo(CultureInfo.CurrentCulture.Name)
        culture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        culture.DateTimeFormat.DateSeparator = "/"
        ' Any error in these steps is skipped, so on failure the thread keeps its previous
        ' culture.
        Thread.CurrentThread.CurrentCulture = culture
    End Sub
End Class
