' Startup housekeeping routines shared through the GalreRen_TDS module: copying a certificate into
' Java runtime folders, adding columns to TDS_Challan on either database backend, setting the
' browser emulation registry value for this executable, and taking a daily automatic backup.
' CheckBackUpFile reads the backup folder from an XML file beside the executable. On the SqlClient
' path it closes cnTPTDS and hands the work to VelteLor.exe. On the MySQL path it closes
' cnTPTDSMySql and calls BackUpMySqlDB. The message helpers at the end wrap MessageBox with the
' product name as caption and are what the backup routines use to talk to the user.
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports Microsoft.Win32
Imports System.ComponentModel
Imports FarPoint.Win.Spread.Model
Imports System.Runtime.InteropServices
Imports System.Threading.Tasks
Partial Module GalreRen_TDS
    ''' <summary>
    ''' Copies the bundled certificate from the FVU Current26 folder into the bin folder of each
    ''' jre6, jre7 and jre8 install found under either Program Files root, overwriting any existing
    ''' copy. Because the handler shows the error and resumes, a failed copy such as one without
    ''' write access reports a message and the remaining folders are still tried.
    ''' </summary>
    Public Sub CopyNSDLCertificateToAllJavaPath()
        On Error GoTo ErrHand
        Application.DoEvents()
        If Directory.Exists("C:\Program Files (x86)\Java\jre6") Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\FVU Current26\e-mudhra.cer", "C:\Program Files (x86)\Java\jre6\bin\e-mudhra.cer", True)
        End If
        If Directory.Exists("C:\Program Files (x86)\Java\jre7") Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\FVU Current26\e-mudhra.cer", "C:\Program Files (x86)\Java\jre7\bin\e-mudhra.cer", True)
        End If
        If Directory.Exists("C:\Program Files (x86)\Java\jre8") Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\FVU Current26\e-mudhra.cer", "C:\Program Files (x86)\Java\jre8\bin\e-mudhra.cer", True)
        End If
        If Directory.Exists("C:\Program Files\Java\jre6") Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\FVU Current26\e-mudhra.cer", "C:\Program Files\Java\jre6\bin\e-mudhra.cer", True)
        End If
        If Directory.Exists("C:\Program Files\Java\jre7") Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\FVU Current26\e-mudhra.cer", "C:\Program Files\Java\jre7\bin\e-mudhra.cer", True)
        End If
        If Directory.Exists("C:\Program Files\Java\jre8") Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\FVU Current26\e-mudhra.cer", "C:\Program Files\Java\jre8\bin\e-mudhra.cer", True)
        End If


        Exit Sub
ErrHand:
        MsgBox(Err.Description)
        Resume Next

    End Sub

    ''' <summary>
    ''' Adds two groups of nullable columns to TDS_Challan. On the SqlClient path each ALTER runs as
    ''' its own command, so if the first group already exists its error is shown and Resume Next
    ''' still runs the second; on a repeat run both raise a message. The MySQL branch uses Double
    ''' where SqlClient uses float and goes through RunSqlResumeNext instead.
    ''' </summary>
    Public Sub UpdateChallanTableFields()
        Dim strSql As String
        On Error GoTo ErrHand
        If blnIsMySql = False Then
            Dim cnCommand As New SqlCommand
            Call CheckDatabaseConnection()
            strSql = "Alter Table [TDS_Challan] Add [EPaymentType][tinyint] NULL,[AckNo] [nvarchar](50) NULL,[EqualizationLevy] [float] NULL"
            cnCommand = New SqlCommand(strSql, cnTPTDS)
            cnCommand.ExecuteNonQuery()
            cnCommand = Nothing


            strSql = "Alter Table [TDS_Challan] Add [AppliedForPAN][tinyint] NULL,[PANAppDate] [nvarchar](50) NULL,[PANAck] [nvarchar](50) NULL"
            cnCommand = New SqlCommand(strSql, cnTPTDS)
            cnCommand.ExecuteNonQuery()
            cnCommand = Nothing
        Else
            strSql = "Alter Table TDS_Challan Add Column EPaymentType tinyint NULL, Add Column  AckNo nvarchar(50) NULL, Add Column EqualizationLevy Double NULL;"
            RunSqlResumeNext(strSql)

            strSql = "Alter Table TDS_Challan Add Column AppliedForPAN tinyint NULL,Add Column PANAppDate nvarchar(50) NULL, Add Column  PANAck nvarchar(50) NULL;"
            RunSqlResumeNext(strSql)
        End If

        Exit Sub
ErrHand:
        MsgBox(Err.Description)
        Resume Next
    End Sub
    ''' <summary>
    ''' Check if client machine IE browser is ver 11
    ''' That's why in XE05Correction form we have added FEATURE_BROWSER_EMULATION kay in registry
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetWebVerion()
        ' Any error, such as the LocalMachine key being absent, a value that cannot be parsed or
        ' no write access, jumps to the empty handler, so the routine ends silently with nothing
        ' further written.
        On Error GoTo ErrHand


        Dim strMajorExeVersion As String = ""
        Dim intBrowserVer As Integer


        ' svcUpdateVersion is preferred, and Version is read only when it is absent.
        Dim ver As Object = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Internet Explorer").GetValue("svcUpdateVersion")
        If ver Is Nothing Then
            ver = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Internet Explorer").GetValue("Version")
        End If

        If Not ver Is Nothing Then
            ' The major version is the text before the first dot, so a value beginning "9." gives
            ' "9" and maps to 9999, while any major outside 7 to 10, such as 11, falls to Case
            ' Else and maps to 11001. A value with no dot makes IndexOf return -1, Substring
            ' throws, and the routine ends through the handler.
            strMajorExeVersion = ver.ToString().Substring(0, ver.ToString().IndexOf("."c))

            Select Case strMajorExeVersion
                Case "7"
                    intBrowserVer = 7000
                Case "8"
                    intBrowserVer = 8888
                Case "9"
                    intBrowserVer = 9999
                Case "10"
                    intBrowserVer = 10001
                Case Else
                    intBrowserVer = 11001
            End Select
        Else
        End If

        'Always allow this format to specify registry path
        Dim fullKeyPath As String = "HKEY_CURRENT_USER\"
        Dim strSubKeyPath As String = "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION"
        Dim strAppName As String = Application.ProductName
        Dim registryValue As String = CStr(Microsoft.Win32.Registry.GetValue(fullKeyPath & strSubKeyPath, strAppName & ".exe", Nothing))
        ' The value is written only when the current-user entry is missing or differs, under both
        ' the .exe name and the .vshost.exe hosting-process name. If neither version value was
        ' found, intBrowserVer is still 0, so 0 is what gets compared and written.
        If registryValue Is Nothing OrElse CInt(registryValue) <> intBrowserVer Then
            Microsoft.Win32.Registry.SetValue(fullKeyPath & strSubKeyPath, strAppName & ".exe", intBrowserVer)
            Microsoft.Win32.Registry.SetValue(fullKeyPath & strSubKeyPath, strAppName & ".vshost.exe", intBrowserVer)
        End If
        Exit Sub
ErrHand:
    End Sub
    ''' <summary>
    ''' Client installs skip this entirely. The backup name embeds today's date in dd MMM yyyy form,
    ''' so once a .bak with that day's name exists in the folder nothing happens. A missing folder
    ''' or an XML file with no rows prompts the user to set a path, while a missing XML file
    ''' produces no message at all.
    ''' </summary>
    Public Sub CheckBackUpFile()
        Dim strAutoBackupXMLPath As String
        Dim dsBackUpPath As New DataSet
        Dim strPath As String = ""
        If blnClient Then Exit Sub
        strAutoBackupXMLPath = Application.StartupPath & "\GalreRen e-TDS 2015 Auto Backup.xml"
        If Dir(strAutoBackupXMLPath) <> "" Then
            dsBackUpPath.ReadXml(strAutoBackupXMLPath)
            If dsBackUpPath.Tables(0).Rows.Count > 0 Then
                strPath = dsBackUpPath.Tables(0).Rows(0)("Path").ToString()

                If Directory.Exists(strPath) Then
                    strPath = strPath & "\GalreRen e-TDS 2015 - " & Format(Today.Date, "dd MMM yyyy") & ".bak"
                    If Not (File.Exists(Trim(strPath))) Then
                        If blnIsMySql = False Then
                            ' The connection is closed before VelteLor.exe is started with the
                            ' BackUpFromTDS argument; Shell does not wait for the tool to finish.
                            cnTPTDS.Close()
                            Shell(Application.StartupPath & "\VelteLor.exe BackUpFromTDS", AppWinStyle.NormalFocus)
                        Else
                            cnTPTDSMySql.Close()
                            BackUpMySqlDB()
                        End If
                    End If
                Else
                    Call ShowMessage("If your Data Loss/Damage, then it can not be recover without Data Backup. So please provide GalreRen AutoBackup path and take Data backup daily.")
                End If
            Else
                Call ShowMessage("If your data loss/damage then it can not be recover without Data Backup. So please provide GalreRen AutoBackup path and take Data backup daily.")
            End If
        End If
    End Sub
    ''' <summary>
    ''' If MySQL is active then First close database connection and then take Backup.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub BackUpMySqlDB()

        ' Reads the folder from the same XML file as CheckBackUpFile, then asks whether to change
        ' it. A folder that does not exist also launches VelteLor.exe with BackUp when the tool is
        ' present, and returns without backing up. Otherwise the MySQL connection is closed and
        ' MysqlTakeBackup receives the folder and strRegConnectionString. If the XML file is
        ' missing or has no rows, strPath stays empty, Directory.Exists is false, and the tool is
        ' launched.
        Dim mbackup As New MySqlDBBackup.clsMysqlBackup
        Dim strPath As String = ""
        Dim dsBackUpPath As New DataSet
        Dim strAutoBackupXMLPath As String = Application.StartupPath & "\GalreRen e-TDS 2015 Auto Backup.xml"
        If Dir(strAutoBackupXMLPath) <> "" Then
            dsBackUpPath.ReadXml(strAutoBackupXMLPath)
            If dsBackUpPath.Tables(0).Rows.Count > 0 Then
                strPath = dsBackUpPath.Tables(0).Rows(0)("path").ToString()
            End If
            dsBackUpPath.Dispose()
        End If
        ' Choosing Yes only launches the backup tool and leaves without taking a backup here.
        If ShowDialogMSG("Do you want to Change Backup Path") = Windows.Forms.DialogResult.Yes Then
            If File.Exists(Application.StartupPath & "\VelteLor.exe") Then
                Shell(Application.StartupPath & "\VelteLor.exe BackUp", AppWinStyle.NormalFocus)
            End If
            Exit Sub
        Else
            If Not Directory.Exists(strPath) Then
                ShowMessage("Back up path is not correct, Please check GalreRen Back.")
                If File.Exists(Application.StartupPath & "\VelteLor.exe") Then
                    Shell(Application.StartupPath & "\VelteLor.exe BackUp", AppWinStyle.NormalFocus)
                End If
                Exit Sub
            End If
        End If

        cnTPTDSMySql.Close()

        If mbackup.MysqlTakeBackup(strPath, strRegConnectionString) Then
            ShowMessage("GalreRen TDS Backup Done Successfully in " & strPath.ToString())
        Else

            ShowErrorMessage("GalreRen TDS Error found while Backup in. ")
        End If
    End Sub
    ''' <summary>
    ''' Collapses the message box result to exactly Yes or No, so callers only need to compare
    ''' against Yes.
    ''' </summary>
    Public Function ShowDialogMSG(ByVal strMessage As String) As Windows.Forms.DialogResult
        If MessageBox.Show(strMessage, Application.ProductName,
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Return Windows.Forms.DialogResult.Yes
        Else
            Return Windows.Forms.DialogResult.No
        End If
    End Function
    Public Sub ShowMessage(ByVal strMessage As String)
        MessageBox.Show(strMessage, Application.ProductName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Public Sub ShowErrorMessage(ByVal strMessage As String)
        MessageBox.Show(strMessage, Application.ProductName, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
    Public Sub TextBackColor(ByRef Text As Control)
        Text.BackColor = Color.FromArgb(235, 228, 255)
    End Sub
    ''' <summary>
    ''' CreateSubKey opens the key under CurrentUser or creates it when absent, so reading a missing
    ''' key leaves an empty key behind. A missing entry yields the empty default, and a
    ''' NullReferenceException from either call is also turned into an empty string.
    ''' </summary>
    Public Function GetKeyValue(ByVal KeyName As String, ByVal SubKeyEntry As String) As String
        Dim SubKey As RegistryKey
        Try
            SubKey = Registry.CurrentUser.CreateSubKey(KeyName)
            GetKeyValue = SubKey.GetValue(SubKeyEntry, "").ToString
        Catch ex As System.NullReferenceException
            GetKeyValue = ("")
        Finally
            SubKey.Close()
        End Try
    End Function


End Module
