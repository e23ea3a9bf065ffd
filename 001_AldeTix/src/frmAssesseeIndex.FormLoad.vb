' Runs the startup sequence of the assessee index form. It reads application settings from an XML
' file beside the executable, or, when that file is absent, launches a database installer or
' creates default settings. It then copies settings into shared module-level fields for database
' type, connection, server, edition and registration, checks the database connection, and only
' after that loads options, login, groups, licensing and theme. Later steps read fields that
' earlier steps fill, so the order inside the Load handler matters. A renewal routine walks a
' license XML response for a matching product entry, and focus handlers give the name boxes
' select-all and colour feedback.
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.IO
Imports GalreRenSignerTool.GalreRen
Imports FarPoint.Win.Spread
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.ComponentModel
Imports GalreRen_TDS.clsLicense
Imports System.Reflection
Imports GalreRen_TDS.SecurityDetails
Imports Microsoft.Web.WebView2.Core
Imports AldeTix.popXMLFormate
Imports Microsoft.Web.WebView2.WinForms
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.XlsIO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.DirectoryServices.ActiveDirectory
Imports GalreRen_TDS
Imports GalreRen_TDS.MyClasses.General
Imports System.Data.Common
Imports System.ServiceModel
Imports System.Net.Mail
Imports System.Xml.XPath


Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nearly every global this handler sets is read further down the same method, so settings are
    ''' loaded before edition, connection, licensing and theme decisions are made.
    ''' </summary>
    Private Sub frmAssesseeIndex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GalreRen_TDS.strSWversion = [Assembly].GetExecutingAssembly().GetName().Version.Major.ToString + "." +
       [Assembly].GetExecutingAssembly().GetName().Version.Minor.ToString + "." +
        [Assembly].GetExecutingAssembly().GetName().Version.Revision.ToString()
        GalreRen_TDS.blnUpdateSW = True
        ' The financial-year list is filled first because the selection logic near the end of this
        ' method sets the combo by index and by text.
        cboFY.Items.AddRange(GalreRen_TDS.strFYList)

        GalreRen_TDS.strComputerName = My.Computer.Name
        ' Dir returns an empty string when the file is missing, so the presence of the settings
        ' file decides between a normal start and the first-run path.
        If Dir(Application.StartupPath & "\ApplicationSetting.xml", FileAttribute.Normal) <> "" Then
            Dim XmlPath As String = Application.StartupPath & "\ApplicationSetting.xml"
            'Pull settings from the correct location
            GalreRen_TDS.dsApplicationSetting.ReadXml(XmlPath)
            ' With settings present, the installer executable is renamed. Any earlier renamed copy
            ' is deleted first because RenameFile throws when the target name already exists.
            If File.Exists(Application.StartupPath & "\GalreRenTDSSQLDBInstaller.exe") Then
                If File.Exists(Application.StartupPath & "\GalreRenTDSSQLDBInstaller1.exe") Then
                    My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\GalreRenTDSSQLDBInstaller1.exe")
                End If
                My.Computer.FileSystem.RenameFile(Application.StartupPath & "\GalreRenTDSSQLDBInstaller.exe", "GalreRenTDSSQLDBInstaller1.exe")
            End If
        Else


            ' No settings file and an installer present: the installer is started with elevation
            ' and the application then ends.
            If File.Exists(Application.StartupPath & "\GalreRenTDSSQLDBInstaller.exe") Then
                Dim ProcessDb As New ProcessStartInfo
                ProcessDb.UseShellExecute = True
                ProcessDb.FileName = Application.StartupPath & "\GalreRenTDSSQLDBInstaller.exe"
                ProcessDb.Verb = "runas" '"runas" is the registry verb for elevation and asks the user if it wants to grant permissions

                ' A Win32Exception, such as the one raised when the user declines the elevation
                ' prompt, is swallowed. End runs either way, so the application closes whether or
                ' not the installer started.
                Try
                    Process.Start(ProcessDb)
                Catch ex As Win32Exception
                End Try
                End
            Else
                ' Without both the settings file and the installer, default settings are created
                ' and the standard edition flag is set.
                GalreRen_TDS.CreateApplicationSetting()
                blnETDSStandard = True
            End If


        End If
        ' Each lookup filters the settings table by KeyName and reads KeyValue from the first
        ' matching row; a missing key leaves the global unchanged. These registration values pass
        ' through DecryptString, while the browser setting below is read as stored.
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


        ' Only the exact value "MySQL" selects the MySQL path. Any other value, or no DBType key,
        ' keeps the SQL Server path.
        If dsApplicationSetting.Tables(0).Select("KeyName ='DBType'").Length > 0 Then
            Dim strDBType As String
            strDBType = dsApplicationSetting.Tables(0).Select("KeyName ='DBType'")(0).Item("KeyValue")

            If strDBType = "MySQL" Then
                blnIsMySql = True

            End If
        End If

        If Not blnIsMySql Then
            If dsApplicationSetting.Tables(0).Select("KeyName ='SQLConnectionString'").Length > 0 Then
                strRegConnectionString = dsApplicationSetting.Tables(0).Select("KeyName ='SQLConnectionString'")(0).Item("KeyValue")
            End If
            If dsApplicationSetting.Tables(0).Select("KeyName ='SharedFolder'").Length > 0 Then
                strSharedFolderPath = dsApplicationSetting.Tables(0).Select("KeyName ='SharedFolder'")(0).Item("KeyValue")
            End If

            ' An empty shared folder setting falls back to the application folder.
            If strSharedFolderPath = "" Then strSharedFolderPath = Application.StartupPath
            grpMain.Width = 682

            If dsApplicationSetting.Tables(0).Select("KeyName ='SQlServerName'").Length > 0 Then
                strSQLServerName = dsApplicationSetting.Tables(0).Select("KeyName ='SQlServerName'")(0).Item("KeyValue")
            Else
                strSQLServerName = ""
            End If


            If dsApplicationSetting.Tables(0).Select("KeyName ='InstallationType'").Length > 0 Then
                ' Val turns non-numeric text into 0, which is the same value used when the key is
                ' missing.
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

            If dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'").Length > 0 Then
                strServerName = dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'")(0).Item("KeyValue")
            Else

                ' A missing server name defaults to this machine, so the comparison below finds no
                ' difference and client mode stays off.
                strServerName = UCase(SystemInformation.ComputerName)
            End If


            ' The comparison is trimmed and case-insensitive. Any other machine name marks this
            ' install as a client, which the window title shows later.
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


            ' The MySQL connection string is used as stored when it contains "TAXPROTDS" in any
            ' letter case; otherwise it is decrypted.
            If Not UCase(strRegConnectionString).Contains("TAXPROTDS") Then
                strRegConnectionString = DecryptString(strRegConnectionString)
            End If
        End If
        If dsApplicationSetting.Tables(0).Select("KeyName ='ShortcutFY'").Length > 0 Then
            IsShortcutForNewYearCreated = dsApplicationSetting.Tables(0).Select("KeyName ='ShortcutFY'")(0).Item("KeyValue")
        End If
        Dim strShortcutFY As String = ""
        ' The desktop shortcut is created whenever the stored ShortcutFY value differs from the
        ' comparison string.
        If IsShortcutForNewYearCreated <> strShortcutFY Then
            CreateShortcutOnDesktop()
        End If
        If dsApplicationSetting.Tables(0).Select("KeyName ='CompanyName'").Length > 0 Then
            MDIParent1.lblCompanyName.Text = dsApplicationSetting.Tables(0).Select("KeyName ='CompanyName'")(0).Item("KeyValue")
        Else
            MDIParent1.lblCompanyName.Text = "GalreRen"
        End If

        ' ProductType chooses the edition: "STANDARD", "CORPORATE", or professional for any other
        ' value. Each branch builds the title from the edition, a "[Client]" marker when blnClient
        ' is set, and the version. With no ProductType key, the edition flags keep any earlier
        ' value, such as the standard flag set on first run.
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
                    MDIParent1.Text = "GalreRen e-TDS Corporate [Client] - Version " & strSWversion
                Else
                    MDIParent1.Text = "GalreRen e-TDS Corporate - Version " & strSWversion
                End If
            Else
                blnETDSProfessional = True
                If blnClient Then
                    MDIParent1.Text = "GalreRen e-TDS Professional [Client]- Version " & strSWversion
                Else
                    MDIParent1.Text = "GalreRen e-TDS Professional - Version " & strSWversion
                End If

            End If
        End If


        ' All database work, login, licensing and theme loading depend on a non-empty connection
        ' string. Without one, control skips to the settings dialog further down.
        If strRegConnectionString <> "" Then
            ' A connection string containing "_TAXPROTDS" in any case adds an online-database
            ' marker to the title.
            If UCase(strRegConnectionString).Contains("_TAXPROTDS") Then
                MDIParent1.Text = MDIParent1.Text & " (OnlineDB) "
            End If

            ' After the check, the state of the connection for the chosen engine decides the path.
            ' If it is not open, the settings form is shown and Load returns, which skips FY
            ' selection, the background update and everything else below.
            Call DataGateway.CheckDatabaseConnection()


            If Not blnIsMySql Then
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

            Dim strPreviousVersion As String = ""

            If strPreviousVersion <> strSWversion Then
                ' The schema update runs before any table is read below.
                Call clsCreateTable.UpdateDataBase()
            End If
            Application.DoEvents()
            Call LoadTDSOption()
            Application.DoEvents()
            ' With password security on, the login dialog is closed and shown again until
            ' blnLoginSuccess becomes true, so Load cannot continue without a successful login.
            If blnEnablePasswordSecurity Then
                MDIParent1.UserManagementToolStripMenuItem.Visible = True
                frmLoginForm.ShowDialog()
                While blnLoginSuccess = False

                    frmLoginForm.Close()
                    frmLoginForm.ShowDialog()
                End While
            Else
                MDIParent1.UserManagementToolStripMenuItem.Visible = False
            End If
            ' The scrolling message starts at the form's right edge, and the timer ticks every 10
            ' milliseconds to move it.
            currentPosition = Me.Width
            Timerscroll.Interval = 10
            Timerscroll.Start()
            lblscrolltext.Text = ScrollingMsg

            Call LoadGroup()

            Call LockAssesseeInfo(True)

            Application.DoEvents()

            ' Free registration is checked only when the license is not already LIC_VERSION. It
            ' applies to the standard edition when the free flag is "Yes" or the mobile number has
            ' exactly 10 characters; every other case goes to DoLicensingOld.
            If LicenseType <> License_Type.LIC_VERSION Then


                If (strRegisteredFreeUser = "Yes" Or strRegisteredMobileNo.Length = 10) And blnETDSStandard Then
                    Dim strRegisteredDate As String = ""
                    If dsApplicationSetting.Tables(0).Select("KeyName ='RegisteredDate'").Length > 0 Then
                        strRegisteredDate = dsApplicationSetting.Tables(0).Select("KeyName ='RegisteredDate'")(0).Item("KeyValue").ToString

                        ' A stored date that already parses as a date is discarded, and only a
                        ' non-date value is decrypted. A decrypted value of "01/01/0001", the
                        ' default date text, also counts as no date.
                        If IsDate(strRegisteredDate) Then
                            strRegisteredDate = ""
                        Else
                            strRegisteredDate = DecryptString(strRegisteredDate)
                        End If

                        If strRegisteredDate = "01/01/0001" Then
                            strRegisteredDate = ""
                        End If
                    End If
                    If IsDate(strRegisteredDate) Then
                        ' Elapsed days are rounded before the limit test. For example, 300.4 days
                        ' rounds to 300 and stays free, while 300.6 rounds to 301 and marks the
                        ' license DEMO_EXPIRED.
                        Dim dtCurrentdate As TimeSpan = Date.Now - CDate(strRegisteredDate)
                        Dim strDiffernceDays As String = Math.Round(dtCurrentdate.TotalDays).ToString
                        If Val(strDiffernceDays) > 300 Then
                            ShowErrorMessage("Software free version activated from " & strRegisteredDate & ". Now it has been expired, please contact to GalreRen Support 0000-0000000")
                            LicenseType = License_Type.DEMO_EXPIRED
                        Else
                            ' An active free registration sets the license FY to the first FY list
                            ' entry and updates the status labels on the parent window.
                            LicenseFY = strFYList(0)
                            LicenseType = License_Type.LIC_VERSION
                            MDIParent1.lblLicenseStatus.Text = "Free Version"
                            MDIParent1.lblExpire.Visible = False
                            MDIParent1.lblExpiryDate.Visible = False
                            MDIParent1.lblLicenseProduct.Text = "GalreRen e-TDS"
                            MDIParent1.lblLicenseFY.Text = strPreviousFinancialYear & "," & strCurrentFinancialYear
                        End If

                    Else
                        ' With no usable local date, clsFreeRegDate decides expiry from the
                        ' registered mobile number and email.
                        Dim objFreeDate As New clsFreeRegDate
                        Dim blnFreeDateExperied As Boolean = objFreeDate.FreeRegDateExperied(strRegisteredMobileNo, strRegisteredEmailID)
                        If blnFreeDateExperied = False Then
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
            Dim strSQL As String
            ' The theme is stored per computer name. Single quotes in the name are doubled so the
            ' name stays a valid SQL string literal.
            strSQL = "Select Theme From ThemeIndex Where ComputerName ='" & My.Computer.Name.Replace("'", "''") & "'"
            Dim dt As DataTable
            dt = Connect.GetTable(strSQL)
            If dt.Rows.Count > 0 Then
                Dim intTheme As Integer = CInt(Val(dt.Rows(0).Item("Theme").ToString))
                ' Values 0 to 4 pick one of five background pictures. The value 5 skips ApplyTheme
                ' and leaves blnNoTheme unchanged. Any other value keeps the current btnImage
                ' picture, but that picture is still applied.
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


                    Call ApplyTheme(btnImage.BackgroundImage)
                    Application.DoEvents()

                    blnNoTheme = False
                End If

            Else
                ' With no theme row, no image is used and buttons keep their default look.
                btnImage.BackgroundImage = Nothing
                blnNoTheme = True


            End If
        End If
        ' Buttons copy the theme image only when blnNoTheme is false. When the theme value is 5 or
        ' the connection step was skipped, blnNoTheme keeps its earlier value.
        If blnNoTheme = False Then
            btnAdd.BackgroundImage = btnImage.BackgroundImage
            btnModify.BackgroundImage = btnImage.BackgroundImage
            btnSave.BackgroundImage = btnImage.BackgroundImage
            btnCancel.BackgroundImage = btnImage.BackgroundImage
            btnTDSComputation.BackgroundImage = btnImage.BackgroundImage
            btnExit.BackgroundImage = btnImage.BackgroundImage
            btnUpdateFreeUserProfile.BackgroundImage = btnImage.BackgroundImage

        End If

        ' If a previous-FY preference or a blocked license is set, the second FY entry is
        ' selected, which needs at least two items. Otherwise the current FY is selected when it
        ' is listed, or the first entry when it is not.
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
        strCurrentFinancialYear = GalreRen_TDS.GetFYFromdate()

        ' The previous year comes from the first four characters of the current FY. A current FY
        ' starting with Y gives "(Y-1)-Y", and Substring throws if the text is shorter than four
        ' characters.
        strPreviousFinancialYear = CStr(Val(strCurrentFinancialYear.Substring(0, 4)) - 1) & "-" & strCurrentFinancialYear.Substring(0, 4)

        ' With no connection string, a standard-edition user without both the "Yes" flag and a
        ' 10-character mobile number first gets the registration dialog. The settings dialog then
        ' opens modally with the standard option relabelled, and that option is checked only after
        ' the dialog closes.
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
        ' The update worker starts on every load that reaches this line; RunWorkerAsync throws if
        ' the worker is still busy.
        bgUpdate.RunWorkerAsync()
        EnableDesableMenu()
        ' The renewal link is hidden when the license FY text contains the first FY entry.
        If LicenseFY <> "" Then
            If LicenseFY.Contains(cboFY.Items(0)) Then
                lnRenewalRequest.Visible = False
            End If

        End If
        If blnIsMySql = False Then

            ' The mail manager is opened only for SQL Server installs.
            AutoRunMailManager("Open")
        End If
        SetWebVerion()
        Me.WindowState = FormWindowState.Maximized

        ' Files left in this machine's "-1" temp folder are deleted; subfolders are not touched.
        If Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1") Then
            Dim strFiles() As String = Directory.GetFiles(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
            For Each str As String In strFiles
                File.Delete(str)
            Next
        End If
        If GalreRen_TDS.dsApplicationSetting.Tables(0).Select("KeyName ='LastSeenDateTime'").Length > 0 Then
            ' The last-seen label shows the stored text as it is, and the label is hidden when no
            ' value exists.
            LabelLastSeen.Text = "Last seen on:  " + GalreRen_TDS.dsApplicationSetting.Tables(0).Select("KeyName ='LastSeenDateTime'")(0).Item("KeyValue")
        Else
            LabelLastSeen.Visible = False
        End If


    End Sub
    ''' <summary>
    ''' Starts the licensing background worker and returns at once; the licensing work happens in
    ''' that worker's handlers.
    ''' </summary>
    Private Sub DoLicensing()
        bgLicensing.RunWorkerAsync()

    End Sub
    ''' <summary>
    ''' Fetches the license XML for LicenseTPCRN and the license location, and sets
    ''' blnRenewalDoneAndPresent when an entry matches the stored site key and the requested year.
    ''' The flag is only ever set to true here, never cleared. The file-level product, client PC and
    ''' unlimited-flag fields keep the values of the last entry examined.
    ''' </summary>
    Private Sub DoRenewal(ByVal strCheckForFY As String)
        LinceneFYChecked = strCheckForFY
        Dim objgetLicFile As New GalreRenLicense.GetLicenseFile
        Dim xmlDoc As Xml.XmlElement = CType(objgetLicFile.CallGetLicenseFile(LicenseTPCRN, strLicenseLocation), Xml.XmlElement)
        Dim intTotalLic As Integer
        Dim strErrMsg As String
        Dim strSiteKey As String = ""

        ' Any Response text other than "Records found" ends the method with only LinceneFYChecked
        ' changed.
        strErrMsg = xmlDoc.GetElementsByTagName("Response").Item(0).InnerText
        If strErrMsg = "Records found" Then
            intTotalLic = xmlDoc.GetElementsByTagName("ProductInfo").Count
            Dim intCtr As Integer
            For intCtr = 0 To intTotalLic - 1
                strSiteKey = xmlDoc.GetElementsByTagName("ProductInfo").Item(intCtr)("SiteKey").InnerText
                strFileProductName = xmlDoc.GetElementsByTagName("ProductInfo").Item(intCtr)("ProductName").InnerText
                strFileClientPCName = xmlDoc.GetElementsByTagName("ProductInfo").Item(intCtr)("ClientPCName").InnerText
                strFileUnlimitedClientFlag = xmlDoc.GetElementsByTagName("ProductInfo").Item(intCtr)("UnlimitedFlag").InnerText

                ' This exits the whole method, not just the current entry, when the entry's key is
                ' empty while a stored key exists. When the stored key is empty, Contains returns
                ' true for every entry, so each entry goes on to the product check.
                If Not strSiteKey.Contains(strStoredSiteKey) And (strSiteKey = "" Or strStoredSiteKey = "") Then
                    Exit Sub
                End If

                If strSiteKey.Contains(strStoredSiteKey) Then

                    ' The product name must start with "GalreRen e-TDS" and contain the requested
                    ' financial year. The first match ends the search.
                    If strFileProductName.StartsWith("GalreRen e-TDS") And strFileProductName.Contains(strCheckForFY) Then
                        blnRenewalDoneAndPresent = True
                        Exit For
                    End If
                End If
            Next

        Else
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' Selecting all on entry lets typing replace the whole value. GotFocus turns the box white
    ''' only when it is editable, and Leave restores the lavender colour whether or not the box is
    ''' read-only. The other name boxes below follow the same pattern.
    ''' </summary>
    Private Sub txtPrefix_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrefix.Enter
        txtPrefix.SelectAll()
    End Sub

    Private Sub txtPrefix_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrefix.GotFocus
        If txtPrefix.ReadOnly = False Then
            txtPrefix.BackColor = Color.White

        End If

    End Sub

    Private Sub txtPrefix_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrefix.Leave

        ' The colour (242, 236, 255) is the resting background shared by every name box on leave.
        txtPrefix.BackColor = Color.FromArgb(242, 236, 255)


    End Sub
    Private Sub txtFName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFName.Enter
        txtFName.SelectAll()
    End Sub

    Private Sub txtFName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFName.GotFocus
        If txtFName.ReadOnly = False Then
            txtFName.BackColor = Color.White
        End If
    End Sub

    Private Sub txtFName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFName.Leave

        txtFName.BackColor = Color.FromArgb(242, 236, 255)

    End Sub

    Private Sub txtMName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMName.Enter
        txtMName.SelectAll()
    End Sub

    Private Sub txtMName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMName.GotFocus
        If txtMName.ReadOnly = False Then
            txtMName.BackColor = Color.White
        End If
    End Sub

    Private Sub txtMName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMName.Leave

        txtMName.BackColor = Color.FromArgb(242, 236, 255)


    End Sub
    Private Sub txtLName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLName.Enter
        txtLName.SelectAll()

    End Sub

    Private Sub txtLName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLName.GotFocus
        If txtLName.ReadOnly = False Then
            txtLName.BackColor = Color.White
        End If
    End Sub

    Private Sub txtLName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLName.Leave

        txtLName.BackColor = Color.FromArgb(242, 236, 255)


    End Sub

    Private Sub txtFatherName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFatherName.Enter
        txtFatherName.SelectAll()

    End Sub
    ''' <summary>
    ''' The father-name box turns white on focus only when editable, matching the other name boxes.
    ''' </summary>
    Private Sub txtFatherName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFatherName.GotFocus
        If txtFatherName.ReadOnly = False Then
            txtFatherName.BackColor = Color.White
        End If
    End Sub
End Class
