' Runs the start-up sequence of the assessee index form: it builds the version string, loads or
' creates the key/value settings dataset, and picks SQL Server or MySQL settings. It then connects
' to the database, updates it, handles login, decides the licence state, applies the saved theme
' and selects the financial year. Most steps read module-level globals, so they only hold once the
' settings rows have been loaded first. A failed connection or any runtime error stops the
' sequence early, and the later steps then do not run.
Imports System.IO

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Private Sub frmAssesseeIndex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        strSWversion = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString + "." + _
        System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString + "." + _
        System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Revision.ToString

        blnUpdateSW = True 'Start Updation of required file

        CheckAndUpdateChromeDriver()
        cboFY.Items.AddRange(strFYList)

        strComputerName = My.Computer.Name

        Dim Strsql As String
        Dim fileReader As String
        ' With a settings file present, the installer is renamed to "...1.exe" so it is not
        ' launched by the no-settings branch on a later start. Any older renamed copy is deleted
        ' first, because RenameFile fails when the target already exists.
        If Dir(Application.StartupPath & "\ApplicationSetting.xml", FileAttribute.Normal) <> "" Then
            fileReader = Application.StartupPath & "\ApplicationSetting.xml"
            dsApplicationSetting.ReadXml(fileReader)

            If File.Exists(Application.StartupPath & "\GalreRenTDSSQLDBInstaller.exe") = True Then
                If File.Exists(Application.StartupPath & "\GalreRenTDSSQLDBInstaller1.exe") = True Then


                    My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\GalreRenTDSSQLDBInstaller1.exe")
                End If

                My.Computer.FileSystem.RenameFile(Application.StartupPath & "\GalreRenTDSSQLDBInstaller.exe", "GalreRenTDSSQLDBInstaller1.exe")

            End If

        Else
            If File.Exists(Application.StartupPath & "\GalreRenTDSSQLDBInstaller.exe") = True Then
                ' Without a settings file but with the installer present, the installer runs
                ' elevated and this application ends at once, so nothing below runs on that start.
                Dim si As New ProcessStartInfo
                si.UseShellExecute = True ' very important, else RunAs doesn't work
                si.FileName = Application.StartupPath & "\GalreRenTDSSQLDBInstaller.exe"
                si.Verb = "runas"
                Process.Start(si)
                End
            Else
                ' With neither file present, a fresh settings store is created and the product is
                ' treated as the standard edition.
                CreateApplicationSetting()
                blnETDSStandard = True
            End If
        End If

        ' Every lookup checks Length before indexing (0), because Select returns an empty array
        ' when a key is missing. If a key occurs twice, the first row wins. These four values are
        ' stored encrypted and are decrypted on read.
        If dsApplicationSetting.Tables(0).Select("KeyName ='RegisteredMobileNo'").Length > 0 Then
            strRegisteredMobileNo = DecryptString(dsApplicationSetting.Tables(0).Select("KeyName ='RegisteredMobileNo'")(0).Item("KeyValue"))
        End If
        If dsApplicationSetting.Tables(0).Select("KeyName ='RegisterEmailID'").Length > 0 Then
            strRegisteredEmailID = DecryptString(dsApplicationSetting.Tables(0).Select("KeyName ='RegisterEmailID'")(0).Item("KeyValue"))
        End If
        If dsApplicationSetting.Tables(0).Select("KeyName ='Flag'").Length > 0 Then
            strRegisteredFreeUser = DecryptString(dsApplicationSetting.Tables(0).Select("KeyName ='Flag'")(0).Item("KeyValue"))
        End If
        If dsApplicationSetting.Tables(0).Select("KeyName ='LastOTPReceived'").Length > 0 Then
            strLastOTPReceived = DecryptString(dsApplicationSetting.Tables(0).Select("KeyName ='LastOTPReceived'")(0).Item("KeyValue"))
        End If

        If dsApplicationSetting.Tables(0).Select("KeyName ='DefaultWebBrowser'").Length > 0 Then
            strWebbrowser = dsApplicationSetting.Tables(0).Select("KeyName ='DefaultWebBrowser'")(0).Item("KeyValue").ToString
        End If


        ChangeDateFormat()

        ' Only the exact value "MySQL" switches to MySQL. Any other value, or a missing key, keeps
        ' the SQL Server branch.
        If dsApplicationSetting.Tables(0).Select("KeyName ='DBType'").Length > 0 Then
            Select Case CStr(dsApplicationSetting.Tables(0).Select("KeyName ='DBType'")(0).Item("KeyValue"))
                Case "MySQL"
                    blnIsMySql = True
            End Select
        End If

        If blnIsMySql = False Then

            If dsApplicationSetting.Tables(0).Select("KeyName ='SQLConnectionString'").Length > 0 Then
                strRegConnectionString = dsApplicationSetting.Tables(0).Select("KeyName ='SQLConnectionString'")(0).Item("KeyValue")
            End If
            If dsApplicationSetting.Tables(0).Select("KeyName ='SharedFolder'").Length > 0 Then
                strSharedFolderPath = dsApplicationSetting.Tables(0).Select("KeyName ='SharedFolder'")(0).Item("KeyValue")
            End If

            ' An empty shared folder setting falls back to the application's own folder.
            If strSharedFolderPath = "" Then
                strSharedFolderPath = Application.StartupPath
            End If
            grpMain.Width = 682
            If dsApplicationSetting.Tables(0).Select("KeyName ='SQlServerName'").Length > 0 Then
                strSQLServerName = dsApplicationSetting.Tables(0).Select("KeyName ='SQlServerName'")(0).Item("KeyValue")
            Else
                strSQLServerName = ""
            End If
            If dsApplicationSetting.Tables(0).Select("KeyName ='InstallationType'").Length > 0 Then
                ' Val turns a missing or non-numeric value into 0, so bad input selects the same
                ' mode as a missing key.
                intInstallationType = Val(dsApplicationSetting.Tables(0).Select("KeyName ='InstallationType'")(0).Item("KeyValue"))
            Else
                intInstallationType = 0
            End If

            If dsApplicationSetting.Tables(0).Select("KeyName ='AuthenticationMode'").Length > 0 Then
                intAuthenticationMode = Val(dsApplicationSetting.Tables(0).Select("KeyName ='AuthenticationMode'")(0).Item("KeyValue"))
            Else
                intAuthenticationMode = 0
            End If
            If dsApplicationSetting.Tables(0).Select("KeyName ='UserName'").Length > 0 Then
                strUserID = dsApplicationSetting.Tables(0).Select("KeyName ='UserName'")(0).Item("KeyValue")
            Else
                strUserID = ""
            End If
            If dsApplicationSetting.Tables(0).Select("KeyName ='Password'").Length > 0 Then

                strPassword = dsApplicationSetting.Tables(0).Select("KeyName ='Password'")(0).Item("KeyValue")
            End If
            ' When no server name is stored, this computer's name is used, so the comparison below
            ' treats it as the server.
            If dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'").Length > 0 Then
                strServerName = dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'")(0).Item("KeyValue")
            Else
                strServerName = UCase(SystemInformation.ComputerName)
            End If

            ' Names are compared trimmed and upper-cased. Any difference marks this install as a
            ' client of another machine, which later adds "[Client]" to the title.
            If strServerName.Trim.ToUpper <> SystemInformation.ComputerName.Trim.ToUpper Then
                blnClient = True
            End If
        Else
            If dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'").Length > 0 Then
                strServerName = dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'")(0).Item("KeyValue")
            Else
                strServerName = UCase(SystemInformation.ComputerName)
            End If

            If dsApplicationSetting.Tables(0).Select("KeyName ='MYSQLConnectionString'").Length > 0 Then
                strRegConnectionString = dsApplicationSetting.Tables(0).Select("KeyName ='MYSQLConnectionString'")(0).Item("KeyValue")
            End If
            If dsApplicationSetting.Tables(0).Select("KeyName ='MySQLDBName'").Length > 0 Then
                strMySQLDBname = dsApplicationSetting.Tables(0).Select("KeyName ='MySQLDBName'")(0).Item("KeyValue")
            End If

            ' A MySQL connection string that already contains "TAXPROTDS" (any case) is used as
            ' plain text. Anything else is assumed to be encrypted and is decrypted.
            If Not UCase(strRegConnectionString).Contains("TAXPROTDS") Then
                strRegConnectionString = DecryptString(strRegConnectionString)
            End If

        End If

        If dsApplicationSetting.Tables(0).Select("KeyName ='ShortcutFY202526'").Length > 0 Then
            IsShortcutForNewYearCreated = dsApplicationSetting.Tables(0).Select("KeyName ='ShortcutFY202526'")(0).Item("KeyValue")
        End If
        ' The desktop shortcut is created whenever no non-empty value is held for this key.
        If IsShortcutForNewYearCreated = "" Then
            CreateShortcutOnDesktop()
        End If

        If dsApplicationSetting.Tables(0).Select("KeyName ='CompanyName'").Length > 0 Then
            MDIParent1.lblCompanyName.Text = dsApplicationSetting.Tables(0).Select("KeyName ='CompanyName'")(0).Item("KeyValue")
        Else
            MDIParent1.lblCompanyName.Text = "GalreRen"
        End If

        ' "STANDARD" and "CORPORATE" select those editions; any other value selects Professional.
        ' With no ProductType row, no edition flag is set here and the title keeps its default.
        If dsApplicationSetting.Tables(0).Select("KeyName ='ProductType'").Length > 0 Then
            If dsApplicationSetting.Tables(0).Select("KeyName ='ProductType'")(0).Item("KeyValue") = "STANDARD" Then
                blnETDSStandard = True
                If blnClient Then
                    MDIParent1.Text = "GalreRen e-TDS [Client] - Version " & strSWversion

                Else
                    MDIParent1.Text = "GalreRen e-TDS - Version " & strSWversion
                End If
            ElseIf dsApplicationSetting.Tables(0).Select("KeyName ='ProductType'")(0).Item("KeyValue") = "CORPORATE" Then
                blnETDSCorporate = True
                If blnClient Then
                    MDIParent1.Text = "GalreRen e-TDS Corporate [Client] - Version " + strSWversion

                Else
                    MDIParent1.Text = "GalreRen e-TDS Corporate - Version " + strSWversion
                End If
            Else
                blnETDSProfessional = True
                If blnClient Then
                    MDIParent1.Text = "GalreRen e-TDS Professional [Client]- Version " + strSWversion
                Else
                    MDIParent1.Text = "GalreRen e-TDS Professional - Version " + strSWversion
                End If

            End If

        End If
        'Check the Connnection

        If strRegConnectionString <> "" Then

            ' A connection string containing "_TAXPROTDS" marks the title as an online database.
            If UCase(strRegConnectionString).Contains("_TAXPROTDS") Then
                MDIParent1.Text = MDIParent1.Text & " (OnlineDB) "
            End If
            DataGateway.CheckDatabaseConnection()
            If blnIsMySql = False Then
                ' If the connection did not open, the settings form is shown and loading stops.
                ' Licence, theme, financial year and the remaining steps are then skipped until
                ' the form is loaded again.
                If cnTPTDS.State <> ConnectionState.Open Then
                    frmApplicationSetting.Show()
                    frmApplicationSetting.BringToFront()
                    Exit Sub
                End If
            Else
                If cnTPTDSMySql.State <> ConnectionState.Open Then
                    frmApplicationSetting.Show()
                    frmApplicationSetting.BringToFront()
                    Exit Sub
                End If
            End If


            ' The schema update runs before the options load, and both run before
            ' blnEnablePasswordSecurity is tested below.
            clsCreateTable.UpdateDataBase()
            Application.DoEvents()
            LoadTDSOption()
            Application.DoEvents()
            If blnEnablePasswordSecurity = True Then
                MDIParent1.UserManagementToolStripMenuItem.Visible = True
                frmLoginForm.ShowDialog()

                ' The login dialog is shown again, modally, until blnLoginSuccess becomes true.
                ' The loop has no other exit, so the form only continues after a successful login.
                Do While 1
                    If blnLoginSuccess Then Exit Do
                    frmLoginForm.Close()
                    frmLoginForm.ShowDialog()
                Loop
            Else
                MDIParent1.UserManagementToolStripMenuItem.Visible = False
            End If
            ' The scrolling message starts at the form's right edge and is moved by the timer
            ' every 10 ms.
            currentPosition = Me.Width
            Timerscroll.Interval = 10
            Timerscroll.Start()

            lblscrolltext.Text = ScrollingMsg
            LoadGroup()
            LockAssesseeInfo(True)

            Application.DoEvents()
            ' The free-version check runs only for a standard edition that has a "Yes" flag or a
            ' 10-character mobile number. Every other unlicensed case goes to DoLicensingOld.
            If LicenseType <> License_Type.LIC_VERSION Then
                If (strRegisteredFreeUser = "Yes" Or strRegisteredMobileNo.Length = 10) And blnETDSStandard Then
                    Dim strDate As String = ""
                    If dsApplicationSetting.Tables(0).Select("KeyName ='RegisteredDate'").Length > 0 Then
                        strDate = dsApplicationSetting.Tables(0).Select("KeyName ='RegisteredDate'")(0).Item("KeyValue").ToString
                        ' A registration date stored as readable text is discarded, so only an
                        ' encrypted value is accepted. A decrypted "01/01/0001" also counts as no
                        ' date.
                        If IsDate(strDate) Then
                            strDate = ""
                        Else
                            strDate = DecryptString(strDate)
                        End If

                        If strDate = "01/01/0001" Then
                            strDate = ""
                        End If
                    End If
                    If IsDate(strDate) Then
                        ' Days since registration are rounded: 250 keeps the free licence, while
                        ' 301 is over 300 and expires it.
                        Dim strTotalNoDays = Math.Round((Now - CDate(strDate)).TotalDays).ToString
                        If Val(strTotalNoDays) > 300 Then
                            ShowErrorMessage("Software free version activated from " & strDate & ". Now it has been expired, please contact to GalreRen Support 000-0000000")
                            LicenseType = License_Type.DEMO_EXPIRED

                        Else
                            LicenseFY = strFYList(0)
                            LicenseType = License_Type.LIC_VERSION
                            MDIParent1.lblLicenseStatus.Text = "Free Version"
                            MDIParent1.lblExpire.Visible = False
                            MDIParent1.lblExpiryDate.Visible = False
                            MDIParent1.lblLicenseProduct.Text = "GalreRen e-TDS"
                            MDIParent1.lblLicenseFY.Text = strPreviousFinancialYear & "," & strCurrentFinancialYear
                        End If
                    Else
                        ' With no usable stored date, the free-registration expiry is decided from
                        ' the registered mobile number and email instead.
                        Dim clsFreeReg As New clsFreeRegDate
                        If clsFreeReg.FreeRegDateExperied(strRegisteredMobileNo, strRegisteredEmailID) = False Then
                            LicenseType = License_Type.LIC_VERSION
                            MDIParent1.lblLicenseStatus.Text = "Free Version"
                            MDIParent1.lblExpire.Visible = False
                            MDIParent1.lblExpiryDate.Visible = False
                            MDIParent1.lblLicenseProduct.Text = "GalreRen e-TDS"
                            MDIParent1.lblLicenseFY.Text = strPreviousFinancialYear & "," & strCurrentFinancialYear
                        Else
                            LicenseType = License_Type.DEMO_EXPIRED

                        End If

                    End If

                Else
                    DoLicensingOld()


                End If
            End If
            ' Any path that did not end in LIC_VERSION shows the single-user message and is forced
            ' to DEMO_EXPIRED, whatever state it held before.
            If LicenseType <> License_Type.LIC_VERSION Then
                ShowErrorMessage("GalreRen e-TDS Free Version or Demo Version can be used only in Single User. To use s/w in LAN Version Purchase or Upgrade your license to LAN Version. Please contact to GalreRen Support 000-0000000")
                LicenseType = License_Type.DEMO_EXPIRED
            End If


            ' The renewal background worker starts only for a licensed, unblocked install.
            If LicenseType = License_Type.LIC_VERSION And blnLicenseBlocked = False Then
                bgRenewal.RunWorkerAsync()
            End If
            ' Single quotes in the computer name are doubled so the name stays one SQL string
            ' literal.
            Strsql = "Select Theme" _
                 & " From ThemeIndex Where ComputerName ='" & My.Computer.Name.Replace("'", "''") & "'"

            Dim dtTheme As DataTable = Connect.GetTable(Strsql)
            If dtTheme.Rows.Count > 0 Then
                Dim intTheme As Integer = CInt(Val(dtTheme.Rows(0).Item("Theme").ToString))
                ' Theme values 0 to 4 choose one of five background images. Value 5 leaves the
                ' theme unapplied and blnNoTheme unchanged. Any other value keeps the current
                ' image but still applies it.
                Select Case intTheme
                    Case 0
                        btnImage.BackgroundImage = picBG1.BackgroundImage
                    Case 1
                        btnImage.BackgroundImage = picBG2.BackgroundImage
                    Case 2
                        btnImage.BackgroundImage = picBG3.BackgroundImage
                    Case 3
                        btnImage.BackgroundImage = picBG4.BackgroundImage
                    Case 4
                        btnImage.BackgroundImage = picBG5.BackgroundImage
                End Select
                If intTheme <> 5 Then
                    Application.DoEvents()
                    ApplyTheme(btnImage.BackgroundImage)

                    Application.DoEvents()
                    blnNoTheme = False
                End If

            Else
                btnImage.BackgroundImage = Nothing
                blnNoTheme = True
            End If

        End If

        ' This is also reached when the connection string is empty, and then blnNoTheme keeps
        ' whatever value it already had.
        If blnNoTheme = False Then
            btnAdd.BackgroundImage = btnImage.BackgroundImage
            btnModify.BackgroundImage = btnImage.BackgroundImage
            btnSave.BackgroundImage = btnImage.BackgroundImage
            btnCancel.BackgroundImage = btnImage.BackgroundImage
            btnTDSComputation.BackgroundImage = btnImage.BackgroundImage
            btnExit.BackgroundImage = btnImage.BackgroundImage
            btnUpdateFreeUserProfile.BackgroundImage = btnImage.BackgroundImage
        End If

        ' Index 1 (the second list entry) is forced when the previous year must always load or the
        ' licence is blocked, so cboFY must hold at least two items then. Otherwise the year
        ' computed from today's date is chosen if it is listed, else the first entry.
        If cboFY.Items.Contains(GetFYFromdate) Then
            If blnAlwaysLoadPreviousFY = True Or blnLicenseBlocked = True Then
                cboFY.SelectedIndex = 1
            Else
                cboFY.Text = GetFYFromdate()
            End If
        Else
            If blnAlwaysLoadPreviousFY = True Or blnLicenseBlocked = True Then
                cboFY.SelectedIndex = 1
            Else
                cboFY.SelectedIndex = 0
            End If
        End If

        lblMsg.MaximumSize = New System.Drawing.Size(pnlHighlight.Width - 5, 0)
        strCurrentFinancialYear = GetFYFromdate()
        ' The previous year is built from the first four characters of the current one: a year
        ' text starting with N yields "N-1" & "-" & N.
        strPreviousFinancialYear = Val(strCurrentFinancialYear.Substring(0, 4)) - 1 & "-" & strCurrentFinancialYear.Substring(0, 4)
        If LicenseFY <> "" Then
            MDIParent1.lblLicenseFY.Text = LicenseFY
        End If

        ' With no connection string, an unregistered standard user must register first, and then
        ' the settings dialog is shown modally. The radio button is checked only after that dialog
        ' closes.
        If Trim(strRegConnectionString) = "" Then
            If blnETDSStandard Then
                If strRegisteredFreeUser <> "Yes" Or strRegisteredMobileNo.Length <> 10 Then


                    frmRegisterFreeLicense.ShowDialog()
                    frmRegisterFreeLicense.BringToFront()
                End If
            End If

            frmApplicationSetting.radStandard.Text = "GalreRen e-TDS (Free Version)"
            frmApplicationSetting.ShowDialog()
            frmApplicationSetting.BringToFront()
            frmApplicationSetting.radStandard.Checked = True

        End If

        ' An unlicensed standard install is asked to register again. The profile update button
        ' appears only when a 10-character mobile number is held.
        If blnETDSStandard And LicenseType <> License_Type.LIC_VERSION Then
            If strRegisteredFreeUser <> "Yes" Or strRegisteredMobileNo.Length <> 10 Then
                frmRegisterFreeLicense.ShowDialog()
                frmRegisterFreeLicense.BringToFront()

            End If

            If strRegisteredMobileNo.Length = 10 Then
                btnUpdateFreeUserProfile.Visible = True
            End If
        End If

        bgUpdate.RunWorkerAsync()
        EnableDesableMenu()
        If LicenseFY <> "" Then
            ' The renewal link is hidden when the licensed years include the first listed year or
            ' the fixed year text checked next.
            If LicenseFY.Contains(cboFY.Items(0)) Then
                lnRenewalRequest.Visible = False
            ElseIf LicenseFY.Contains("2026-2027") Then
                lnRenewalRequest.Visible = False
            End If

        End If
        ' The mail manager is started only for SQL Server installs.
        If blnIsMySql = False Then
            AutoRunMailManager("Open")
        End If
        SetWebVerion()
        Me.WindowState = FormWindowState.Maximized

        ' Only files directly inside this computer's "-1" temp folder are deleted; subfolders and
        ' the folder itself stay.
        If Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1") = True Then
            For Each foundFile As String In Directory.GetFiles(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
                File.Delete(foundFile)
            Next
        End If
        If dsApplicationSetting.Tables(0).Select("KeyName ='LastSeenDateTime'").Length > 0 Then
            LabelLastSeen.Text = ("Last seen on:  " + dsApplicationSetting.Tables(0).Select("KeyName ='LastSeenDateTime'")(0).Item("KeyValue"))
        Else
            LabelLastSeen.Visible = False
        End If
ExitHandler:
        Exit Sub
' Any runtime error above shows its description and jumps to the exit, so the remaining start-up
' steps are skipped.
ErrorHandler:
        MsgBox("Error at frmAssesseeIndex : frmAssesseeIndex_Load" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    Private Sub DoLicensing()

        ' The licensing work runs on the background worker. RunWorkerAsync throws if that worker
        ' is still busy from an earlier start.
        bgLicensing.RunWorkerAsync()
    End Sub
End Class
