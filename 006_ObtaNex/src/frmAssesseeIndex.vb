' Handles the assessee index form's cosmetic and housekeeping behaviour: hover image swaps on the
' toolbar pictures, field focus colouring, showing one detail group box at a time from the option
' buttons, and function-key shortcuts. A theme image comes either from a preset picture or from a
' chosen file, and ApplyTheme spreads that one image across the form, its group boxes and some
' buttons. UpdateThemeIndex stores the chosen preset number in the ThemeIndex table, keyed by
' computer name. Opening the settings form is gated by the password-security flag and a per-module
' permission string. ChangeDateFormat sets a day-first short date for the current thread, and
' CheckAndUpdateChromeDriver keeps chromedriver.exe in the startup folder on the same major
' version as the installed Chrome.
Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports Microsoft.Win32
Imports System.Net
Imports System.IO.Compression

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the chosen preset theme number for this machine as an upsert: it reads the ThemeIndex
    ''' rows for the computer name, inserts a row when there is none and otherwise updates Theme.
    ''' Single quotes in the name are doubled before going into the SQL text, so a name like AB'C is
    ''' written as 'AB''C'. Any failure is logged and reported through ClsError and the sub returns
    ''' without rethrowing, so callers go on to apply the theme even when it was not saved.
    ''' </summary>
    Private Sub UpdateThemeIndex(ByVal intIndex As Int16)
        On Error GoTo Err_Handler
        Dim strSql As String
        Dim dtData As DataTable
        Dim blnFlag As Boolean

        strSql = "Select * From ThemeIndex Where ComputerName ='" & Replace(My.Computer.Name, "'", "''") & "'"

        dtData = Connect.GetTable(strSql)

        blnFlag = False

        ' Only an empty result leads to an insert; when several rows match, the Update branch
        ' changes all of them.
        If dtData.Rows.Count = 0 Then
            blnFlag = True
        End If

        If blnFlag = True Then
            strSql = "Insert INTO ThemeIndex (ComputerName,Theme) Values('" & Replace(My.Computer.Name, "'", "''") & "', " & intIndex.ToString() & ")"
        Else
            strSql = "Update ThemeIndex Set Theme=" & intIndex.ToString() & " Where ComputerName='" & Replace(My.Computer.Name, "'", "''") & "'"
        End If

        Connect.RunSql(strSql)

Err_Exit:
        Exit Sub
Err_Handler:
        ClsError.LogError("Error at UpdateThemeIndex :")
        ClsError.ReportErrors()
        Resume Err_Exit
    End Sub

    ''' <summary>
    ''' Each toolbar picture has a "MouseOver" twin. Hovering hides the original and shows the twin,
    ''' and the twin's own MouseLeave swaps them back, because the hidden original no longer
    ''' receives mouse events.
    ''' </summary>
    Private Sub picMaster_MouseHover(sender As Object, e As EventArgs) Handles picMaster.MouseHover
        picMasterMouseOver.Visible = True
        picMaster.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the settings form from either picture. When password security is off, or the access
    ''' level is exactly "Admin", the form opens with no further check; otherwise the text returned
    ''' by GetModulePermission for "Application Setting" decides.
    ''' </summary>
    Private Sub picSetting_Click(sender As Object, e As EventArgs) Handles picSetting.Click, picSettingMouseOver.Click

        If TaxPro_TDS.blnEnablePasswordSecurity = True Then
            If strAccessLevel = "Admin" Then   'Admin can see all
                frmApplicationSetting.Show()
                frmApplicationSetting.BringToFront()
            Else

                Dim strModulePermission As String = ""

                strModulePermission = TaxPro_TDS.GetModulePermission("Application Setting")
                Select Case strModulePermission
                    Case "Yes"
                        frmApplicationSetting.Show()
                        frmApplicationSetting.BringToFront()
                    ' A missing permission (empty string) is treated the same as an explicit "No",
                    ' and the form is not opened.
                    Case "No", ""
                        MsgBox("You don't have permission for Application/Database Setting. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                        Exit Sub
                    ' Read-only access still shows the form, then disables its OK, list-creation
                    ' and browse buttons and locks the shared-path box. The form is shown first
                    ' and locked afterwards.
                    Case "Read Only"
                        frmApplicationSetting.Show()
                        frmApplicationSetting.BringToFront()
                        frmApplicationSetting.btnOk.Enabled = False
                        frmApplicationSetting.btnCreateDatabaseList.Enabled = False
                        frmApplicationSetting.btnBrowse.Enabled = False
                        frmApplicationSetting.txtSharedPath.ReadOnly = True
                    ' Any other permission text opens the form with full access.
                    Case Else
                        frmApplicationSetting.Show()
                        frmApplicationSetting.BringToFront()
                End Select
            End If
        Else
            frmApplicationSetting.Show()
            frmApplicationSetting.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' The settings hover also shows pnlSettingMouseOver, which picSettingMouseOver_MouseLeave
    ''' hides again together with the twin picture.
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
    ''' Launches the calculator executable from the application folder. On Error Resume Next means
    ''' that a missing file or a failed start simply does nothing.
    ''' </summary>
    Private Sub picTPCalc_Click(sender As Object, e As EventArgs) Handles picTPCalc.Click, picTPCalcMouseOver.Click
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
    ''' Selecting all the text on Enter lets typing replace the whole PAN at once.
    ''' </summary>
    Private Sub txtPAN_Enter(sender As Object, e As EventArgs) Handles txtPAN.Enter
        txtPAN.SelectAll()
    End Sub

    ''' <summary>
    ''' A white background marks an editable field that has focus, and read-only fields keep their
    ''' colour. Leave restores the fixed unfocused colour whatever the ReadOnly state is.
    ''' </summary>
    Private Sub txtPAN_GotFocus(sender As Object, e As EventArgs) Handles txtPAN.GotFocus
        If txtPAN.ReadOnly = False Then
            txtPAN.BackColor = Color.White
        End If
    End Sub

    Private Sub txtPAN_Leave(sender As Object, e As EventArgs) Handles txtPAN.Leave
        txtPAN.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    ''' <summary>
    ''' Loads a user-picked image onto the form and the group boxes, reading the file once per
    ''' control so that each control gets its own Image. On Error Resume Next swallows a cancelled
    ''' dialog or an unreadable file, and those backgrounds stay as they were. Unlike the preset
    ''' path, nothing is saved to ThemeIndex and the buttons are not themed.
    ''' </summary>
    Private Sub ApplyThemeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApplyThemeToolStripMenuItem.Click
        On Error Resume Next
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.Filter = "Image files (*.png)|*.png|All files (*.*)|*.*"

        openFileDialog.ShowDialog()

        Me.BackgroundImage = Image.FromFile(openFileDialog.FileName)
        grpIndex.BackgroundImage = Image.FromFile(openFileDialog.FileName)
        grpReturnStatus.BackgroundImage = Image.FromFile(openFileDialog.FileName)
        grpBank.BackgroundImage = Image.FromFile(openFileDialog.FileName)
        grpAuthorizePerson.BackgroundImage = Image.FromFile(openFileDialog.FileName)
        grpGovt.BackgroundImage = Image.FromFile(openFileDialog.FileName)
        grpLogin.BackgroundImage = Image.FromFile(openFileDialog.FileName)
        grpCIT.BackgroundImage = Image.FromFile(openFileDialog.FileName)
        grpToolbar.BackgroundImage = Image.FromFile(openFileDialog.FileName)
        grpComputation.BackgroundImage = Image.FromFile(openFileDialog.FileName)

        grpCtl.BackgroundImage = Image.FromFile(openFileDialog.FileName)
        grpNormal.BackgroundImage = Image.FromFile(openFileDialog.FileName)
        grpAlt.BackgroundImage = Image.FromFile(openFileDialog.FileName)
        grpSearch.BackgroundImage = Image.FromFile(openFileDialog.FileName)

    End Sub

    ''' <summary>
    ''' Puts one shared Image on the form, every listed group box, the four add/modify/save/cancel
    ''' buttons, btnTDSComputation and grpOption. All of them reference the same object, so
    ''' disposing it would affect every control. An error shows its description and stops the
    ''' remaining assignments.
    ''' </summary>
    Private Sub ApplyTheme(ByVal imgImage As Image)
        On Error GoTo Err_Handler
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

        btnAdd.BackgroundImage = imgImage
        btnModify.BackgroundImage = imgImage
        btnSave.BackgroundImage = imgImage
        btnCancel.BackgroundImage = imgImage
        btnTDSComputation.BackgroundImage = imgImage
        grpOption.BackgroundImage = imgImage
Err_Exit:
        Exit Sub
Err_Handler:
        MsgBox("Error : frmAssesseeIndex - ApplyTheme :- " & vbCrLf & Err.Description)
        Resume Err_Exit
    End Sub

    ''' <summary>
    ''' Clears the backgrounds of the form and the group boxes only; the buttons and grpOption that
    ''' ApplyTheme sets keep their image.
    ''' </summary>
    Private Sub RemoveTheme()
        On Error GoTo Err_Handler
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

Err_Exit:
        Exit Sub
Err_Handler:
        MsgBox("Error : frmAssesseeIndex - RemoveTheme :- " & vbCrLf & Err.Description)
        Resume Err_Exit
    End Sub

    ''' <summary>
    ''' Each preset picture stores its theme number in Tag. Val turns that text into the number
    ''' saved by UpdateThemeIndex, and non-numeric text gives 0. The picture's image is then copied
    ''' to btnImage, which keeps the current theme image, passed from there to ApplyTheme, and
    ''' finally the picker is closed. The other preset handlers repeat this sequence.
    ''' </summary>
    Private Sub picBG1_DoubleClick(sender As Object, e As EventArgs) Handles picBG1.DoubleClick
        UpdateThemeIndex(Val(picBG1.Tag))
        btnImage.BackgroundImage = picBG1.BackgroundImage
        btnImage.BackgroundImageLayout = ImageLayout.Stretch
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
    ''' Shows the preset picker at a fixed 401 by 110 size above the other controls. btnClose hides
    ''' it without changing the theme.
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
    ''' The option buttons act as tabs over one area. Each handler hides the other detail group
    ''' boxes, including grpDSC, and places its own box at a fixed position and size.
    ''' </summary>
    Private Sub optTDSReturn_CheckedChanged(sender As Object, e As EventArgs) Handles optTDSReturn.CheckedChanged
        Dim intHeight As Integer

        grpReturnStatus.BringToFront()

        grpAuthorizePerson.Visible = False
        grpBank.Visible = False
        grpGovt.Visible = False
        grpLogin.Visible = False
        grpCIT.Visible = False
        grpDSC.Visible = False

        grpReturnStatus.Visible = True
        grpReturnStatus.Left = 1
        grpReturnStatus.Top = 372
        grpReturnStatus.Width = 671

        intHeight = 159
        grpReturnStatus.Height = intHeight
        grpReturnStatus.BringToFront()
        grpReturnStatus.Height = intHeight
    End Sub

    Private Sub optBank_CheckedChanged(sender As Object, e As EventArgs) Handles optBank.CheckedChanged
        Dim intHeight As Integer

        grpBank.BringToFront()

        grpAuthorizePerson.Visible = False
        grpBank.Visible = True
        grpGovt.Visible = False
        grpLogin.Visible = False
        grpDSC.Visible = False
        grpCIT.Visible = False
        grpReturnStatus.Visible = False

        grpDSC.Visible = False

        grpBank.Left = 1
        grpBank.Top = 372
        grpBank.Width = 671

        intHeight = 159
        grpBank.Height = intHeight
        grpBank.BringToFront()

    End Sub

    Private Sub optAuthorize_CheckedChanged(sender As Object, e As EventArgs) Handles optAuthorize.CheckedChanged
        Dim intHeight As Integer

        grpAuthorizePerson.BringToFront()

        grpAuthorizePerson.Visible = True
        grpBank.Visible = False
        grpGovt.Visible = False
        grpDSC.Visible = False
        grpLogin.Visible = False
        grpCIT.Visible = False
        grpReturnStatus.Visible = False
        grpDSC.Visible = False

        grpAuthorizePerson.Left = 1
        grpAuthorizePerson.Top = 372
        grpAuthorizePerson.Width = 671

        intHeight = 159
        grpAuthorizePerson.Height = intHeight
        grpAuthorizePerson.BringToFront()

    End Sub

    Private Sub optGovt_CheckedChanged(sender As Object, e As EventArgs) Handles optGovt.CheckedChanged
        Dim intHeight As Integer

        grpGovt.BringToFront()

        grpAuthorizePerson.Visible = False
        grpBank.Visible = False
        grpGovt.Visible = True
        grpLogin.Visible = False
        grpDSC.Visible = False
        grpCIT.Visible = False
        grpReturnStatus.Visible = False

        grpGovt.Left = 1
        grpGovt.Top = 372
        grpGovt.Width = 671

        intHeight = 159
        grpGovt.Height = intHeight
        grpGovt.BringToFront()

    End Sub

    Private Sub optLogin_CheckedChanged(sender As Object, e As EventArgs) Handles optLogin.CheckedChanged
        Dim intHeight As Integer

        grpLogin.BringToFront()

        grpAuthorizePerson.Visible = False
        grpBank.Visible = False
        grpGovt.Visible = False
        grpLogin.Visible = True
        grpCIT.Visible = False
        grpReturnStatus.Visible = False
        grpDSC.Visible = False

        ' grpLogin sits three pixels lower and one pixel taller than the other detail boxes.
        grpLogin.Left = 1
        grpLogin.Top = 375
        grpLogin.Width = 671

        intHeight = 160
        grpLogin.Height = intHeight
        grpLogin.BringToFront()

    End Sub

    Private Sub optCIT_CheckedChanged(sender As Object, e As EventArgs) Handles optCIT.CheckedChanged
        Dim intHeight As Integer

        grpCIT.BringToFront()

        grpAuthorizePerson.Visible = False
        grpBank.Visible = False
        grpGovt.Visible = False
        grpLogin.Visible = False
        grpCIT.Visible = True
        grpReturnStatus.Visible = False
        grpDSC.Visible = False

        grpCIT.Left = 1
        grpCIT.Top = 372
        grpCIT.Width = 671

        intHeight = 159
        grpCIT.Height = intHeight
        grpCIT.BringToFront()

    End Sub

    ''' <summary>
    ''' mskDOB mirrors txtPAN's select-all and focus-colour behaviour.
    ''' </summary>
    Private Sub mskDOB_Enter(sender As Object, e As EventArgs) Handles mskDOB.Enter
        mskDOB.SelectAll()
    End Sub

    Private Sub mskDOB_GotFocus(sender As Object, e As EventArgs) Handles mskDOB.GotFocus
        If mskDOB.ReadOnly = False Then
            mskDOB.BackColor = Color.White
        End If
    End Sub

    Private Sub mskDOB_Leave(sender As Object, e As EventArgs) Handles mskDOB.Leave
        mskDOB.BackColor = Color.FromArgb(242, 236, 255)
    End Sub

    Private Sub cboStatus_Enter(sender As Object, e As EventArgs) Handles cboStatus.Enter
        cboStatus.SelectAll()
    End Sub

    ''' <summary>
    ''' The combo box uses Enabled rather than ReadOnly to decide whether it gets the white focus
    ''' colour.
    ''' </summary>
    Private Sub cboStatus_GotFocus(sender As Object, e As EventArgs) Handles cboStatus.GotFocus
        If cboStatus.Enabled = True Then
            cboStatus.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The Delete key clears the selection and leaves the status blank.
    ''' </summary>
    Private Sub cboStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboStatus.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboStatus.SelectedIndex = -1
        End If
    End Sub


    ''' <summary>
    ''' Plain F1 to F12, with neither Ctrl nor Alt held, route to the matching click handlers,
    ''' passing the key arguments on as EventArgs. F3 and F12 go to picMaster_Click and
    ''' picAbout_Click instead of label handlers. Ctrl+Alt+X opens the bulk deletion tool modally.
    ''' </summary>
    Private Sub frmAssesseeIndex_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.Control = False And e.Alt = False Then
            Select Case e.KeyCode
                Case Keys.F1
                    lblF1_Click(sender, e)
                Case Keys.F2
                    lblF2_Click(sender, e)
                Case Keys.F3
                    picMaster_Click(sender, e)
                Case Keys.F4
                    lblF4_Click(sender, e)
                Case Keys.F5
                    lblF5_Click(sender, e)
                Case Keys.F6
                    lblF6_Click(sender, e)
                Case Keys.F7
                    lblF7_Click(sender, e)
                Case Keys.F8
                    lblF8_Click(sender, e)
                Case Keys.F9
                    lblF9_Click(sender, e)
                Case Keys.F10
                    lblF10_Click(sender, e)
                Case Keys.F11
                    lblF11_Click(sender, e)
                Case Keys.F12
                    picAbout_Click(sender, e)
            End Select
        End If
        If e.Control = True And e.Alt = True And e.KeyCode = Keys.X Then

            frmBulkAssesseeDeletionTool.ShowDialog()
            frmBulkAssesseeDeletionTool.BringToFront()

        End If


    End Sub

    ''' <summary>
    ''' Builds a writable copy of the current culture by name and changes only its short date
    ''' pattern and separator, so number and currency formatting stay as they were. For example, day
    ''' 5 of month 3 then prints as 05/03 followed by the four-digit year. Only the calling thread's
    ''' CurrentCulture changes, and errors are ignored.
    ''' </summary>
    Private Sub ChangeDateFormat()
        On Error Resume Next
        Dim culClone As CultureInfo = New CultureInfo(CultureInfo.CurrentCulture.Name)
        culClone.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        culClone.DateTimeFormat.DateSeparator = "/"
        Thread.CurrentThread.CurrentCulture = culClone
    End Sub

    ''' <summary>
    ''' Keeps chromedriver.exe in the startup folder on Chrome's major version. It finds the
    ''' installed Chrome version in the registry and asks the driver for its version. When the major
    ''' versions differ, it downloads the matching win64 build from the Chrome for Testing service,
    ''' replaces the exe and cleans up. Every exception is swallowed, so an offline machine or a
    ''' locked file leaves the existing driver in place.
    ''' </summary>
    Private Sub CheckAndUpdateChromeDriver()
        Try
            Dim chromeVersion As String = ""
            Dim chromeDriverVersion As String = ""

            ' Both the native and the WOW6432Node uninstall lists are searched, so both 64-bit and
            ' 32-bit installs are found.
            Dim registryPaths() As String = {
                "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall",
                "SOFTWARE\WOW6432Node\Microsoft\Windows\CurrentVersion\Uninstall"
            }

            For Each regPath As String In registryPaths
                Using regKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(regPath)
                If regKey IsNot Nothing Then
                    For Each subKeyName As String In regKey.GetSubKeyNames()
                        Using subKey As RegistryKey = regKey.OpenSubKey(subKeyName)
                        If subKey IsNot Nothing Then
                            ' Convert.ToString turns a missing value into an empty string, which
                            ' never contains the search text, so entries without a DisplayName are
                            ' skipped.
                            Dim displayName As String = Convert.ToString(subKey.GetValue("DisplayName"))
                            If displayName IsNot Nothing AndAlso displayName.Contains("Google Chrome") Then
                                chromeVersion = Convert.ToString(subKey.GetValue("DisplayVersion"))
                                ' Exit For leaves only the subkey loop; the check after End Using
                                ' then stops the outer loop once a version has been found.
                                Exit For
                            End If
                        End If
                        End Using
                    Next
                End If
                End Using
                If chromeVersion <> "" Then Exit For
            Next

            ' Without an installed Chrome there is no target version, so nothing is downloaded.
            If chromeVersion = "" Then Exit Sub

            Dim chromeDriverPath As String = Application.StartupPath & "\chromedriver.exe"

            If IO.File.Exists(chromeDriverPath) Then
                Dim startInfo As New ProcessStartInfo()
                startInfo.FileName = chromeDriverPath
                startInfo.Arguments = "--version"
                ' Redirecting output requires UseShellExecute to be False. The output is read to
                ' the end before WaitForExit, so a full pipe cannot stall the child process.
                startInfo.RedirectStandardOutput = True
                startInfo.UseShellExecute = False
                startInfo.CreateNoWindow = True

                Dim output As String
                Using driverProcess As Process = Process.Start(startInfo)
                    output = driverProcess.StandardOutput.ReadToEnd()
                    driverProcess.WaitForExit()
                End Using

                If output <> "" Then
                    ' The second space-separated token is taken as the version. For example,
                    ' "ChromeDriver 124.0.6367.91 (...)" gives "124.0.6367.91".
                    Dim versionParts() As String = output.Split(" "c)

                    If versionParts.Length >= 2 Then
                        chromeDriverVersion = versionParts(1).Trim()
                    End If
                End If
            End If

            ' Only the major parts are compared: Chrome "124.0.6367.119" and driver
            ' "124.0.6367.91" both give "124", and the sub stops there. A missing or unreadable
            ' driver leaves driverMajor empty, which never equals Chrome's major, so the download
            ' runs.
            Dim chromeMajor As String = chromeVersion.Split("."c)(0)
            Dim driverMajor As String = ""

            If chromeDriverVersion <> "" Then
                driverMajor = chromeDriverVersion.Split("."c)(0)
            End If

            If chromeMajor = driverMajor Then Exit Sub

            ' The LATEST_RELEASE_ file for that major returns a full driver version as text. It is
            ' trimmed of surrounding whitespace before being placed in the download path.
            Dim latestVersionUrl As String = "https://googlechromelabs.github.io/chrome-for-testing/LATEST_RELEASE_" & chromeMajor

            Dim latestChromeDriverVersion As String
            Using client As New WebClient()
                latestChromeDriverVersion = client.DownloadString(latestVersionUrl).Trim()
            End Using

            Dim chromeDriverDownloadUrl As String = "https://storage.googleapis.com/chrome-for-testing-public/" & latestChromeDriverVersion & "/win64/chromedriver-win64.zip"
            Dim chromeDriverZipPath As String = Application.StartupPath & "\chromedriver.zip"

            If IO.File.Exists(chromeDriverZipPath) = True Then IO.File.Delete(chromeDriverZipPath)
            Using client As New WebClient()
                client.DownloadFile(chromeDriverDownloadUrl, chromeDriverZipPath)
            End Using

            ' Running chromedriver processes hold the exe open, so they are killed and awaited,
            ' and failures to kill are ignored. The one-second pause then gives Windows time to
            ' release the file before it is deleted.
            For Each proc As Process In System.Diagnostics.Process.GetProcessesByName("chromedriver")
                Try
                    proc.Kill()
                    proc.WaitForExit()
                Catch ex As Exception

                End Try
            Next

            Threading.Thread.Sleep(1000)

            ' The attribute reset clears read-only so Delete is not refused. If deletion still
            ' fails, a garbage collection and finalizer pass releases any handles this process
            ' still holds. A second failure abandons the update and leaves the downloaded zip
            ' behind.
            If IO.File.Exists(chromeDriverPath) = True Then
                Try
                    IO.File.SetAttributes(chromeDriverPath, FileAttributes.Normal)
                    IO.File.Delete(chromeDriverPath)
                Catch ex As Exception
                    Try
                        GC.Collect()
                        GC.WaitForPendingFinalizers()
                        IO.File.Delete(chromeDriverPath)
                    Catch
                        Exit Sub
                    End Try
                End Try
            End If

            ' ExtractToDirectory does not overwrite existing files, so a leftover
            ' chromedriver-win64 folder from an earlier run is removed first. The archive unpacks
            ' into that folder under the startup path.
            If IO.Directory.Exists(Application.StartupPath & "\chromedriver-win64") = True Then IO.Directory.Delete(Application.StartupPath & "\chromedriver-win64", True)
            ZipFile.ExtractToDirectory(chromeDriverZipPath, Application.StartupPath)

            Dim extractedFolderPath As String = Application.StartupPath & "\chromedriver-win64"
            Dim extractedChromeDriverPath As String = extractedFolderPath & "\chromedriver.exe"

            If IO.File.Exists(extractedChromeDriverPath) = True Then
                ' File.Move cannot overwrite an existing file, which is why the old exe had to be
                ' deleted above. If the archive lacked the expected exe, the folder and the zip
                ' are left in place.
                IO.File.Move(extractedChromeDriverPath, chromeDriverPath)
            Else
                Exit Sub
            End If

            ' The extracted folder and the zip are removed only after the new exe has been moved
            ' into place.
            If IO.Directory.Exists(extractedFolderPath) = True Then IO.Directory.Delete(extractedFolderPath, True)
            If IO.File.Exists(chromeDriverZipPath) = True Then IO.File.Delete(chromeDriverZipPath)

        Catch ex As Exception
        End Try
    End Sub

End Class
