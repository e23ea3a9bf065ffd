' Provides one form for backing up, restoring, attaching, detaching and repairing a SQL Server
' database, and for registering a daily Windows Task Scheduler backup. Load reads the backup
' folder from an auto-backup XML file in the startup folder, creating the file on first run, and
' reads the schedule time from ApplicationSetting.xml; the button handlers later rewrite both
' files. The database handlers share the connection cnTPTDS, the command sqlCmdTPForms and the
' text strSQL, and each handler replaces whatever the previous one left there. When
' frmDatabsePatch.blnTDSAutobackUp is set, Load hides the form, calls the backup handler directly
' and ends the process without user input.
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports System.IO
Public Class frmBackUp
    ''' <summary>
    ''' Holds a folder path during Load, but btnBackUp_Click overwrites it with the full path of the
    ''' .bak file it writes.
    ''' </summary>
    Private BackUpPath As String
    ''' <summary>
    ''' Table 0 holds a single row with a Path column. Several handlers index Tables(0) directly, so
    ''' they need Load to have read or created that table first.
    ''' </summary>
    Dim dsApplicationSetting As New DataSet
    ''' <summary>
    ''' Late-bound backing field for connect; btnBackupFormat_Click calls RunSql on it, so a caller
    ''' must assign connect before that button is used.
    ''' </summary>
    Dim _connect
    ''' <summary>
    ''' Closing this form ends the whole application, not only this window. Application.Exit raises
    ''' FormClosing once more, with ApplicationExitCall, and that call does not exit again.
    ''' </summary>
    Private Sub frmBackUp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub
    Public Sub TextBackColor(ByRef Text As Control)
        Text.BackColor = Color.FromArgb(236, 229, 255)
    End Sub
    Private Sub frmBackUp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Alt+C closes the form, and through FormClosing this ends the whole application.
        If e.Alt AndAlso e.KeyCode = Keys.C Then
            Me.Close()
        End If
    End Sub
    Private Sub frmBackUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TextBackColor(Panel1)
        ' These are defaults only; a saved ScheduleTime read later in Load replaces them.
        cboAMPM.SelectedIndex = 1
        mskTime.Text = "06:00"
        Try
            ' Dir returns "" when the file is missing. If the file exists but its table has no
            ' rows, BackUpPath stays Nothing and the text box ends up empty.
            If Dir(Application.StartupPath & "\GalreRen e-TDS 2015 Auto Backup.xml", FileAttribute.Normal) <> "" Then
                dsApplicationSetting.ReadXml(Application.StartupPath & "\GalreRen e-TDS 2015 Auto Backup.xml")
                If dsApplicationSetting.Tables(0).Rows.Count > 0 Then
                    BackUpPath = dsApplicationSetting.Tables(0).Rows(0).Item("Path").ToString
                End If
            Else
                ' On first run in auto-backup mode the user is asked for a folder. A blank reply,
                ' which is also what Cancel returns, falls back to a backup folder under the
                ' startup path. Outside auto-backup mode a fixed folder on drive D is used.
                If frmDatabsePatch.blnTDSAutobackUp = True Then

                    BackUpPath = InputBox("Please give the Back up Folder Name." & vbCrLf & _
                     "Specify the folder / path on which GalreRen e-TDS Database is present." & vbCrLf & _
                     "If backup path is not specified , it will set to following path.", "GalreRen e-TDS BackUp.", Application.StartupPath & "\GalreRen e-TDS Backup")
                    If Trim(BackUpPath) = "" Then BackUpPath = Application.StartupPath & "\GalreRen e-TDS Backup"
                Else
                    BackUpPath = "D:\GalreRen Auto BackUp\SQLBackup"
                End If

                ' The folder is created here only if the machine has a drive named D:\. The
                ' general creation attempt after this block covers other paths.
                For intDrive As Int16 = 0 To My.Computer.FileSystem.Drives.Count - 1
                    If My.Computer.FileSystem.Drives.Item(intDrive).Name = "D:\" Then
                        If Directory.Exists(BackUpPath) = False Then
                            My.Computer.FileSystem.CreateDirectory(BackUpPath)
                        End If
                    End If
                Next
                ' Builds a one-column, one-row table and writes the whole dataset. The next Load
                ' reads it back as Tables(0), Rows(0), "Path".
                Dim dtout As New DataTable("BackUpPath")
                Dim col1 As New DataColumn("Path")
                dtout.Columns.Add(col1)
                Dim row1 As DataRow = dtout.NewRow
                row1.Item(0) = BackUpPath
                dtout.Rows.Add(row1)

                dsApplicationSetting.Tables.Add(dtout)
                dsApplicationSetting.WriteXml(Application.StartupPath & "\GalreRen e-TDS 2015 Auto Backup.xml")
            End If

            ' DirectoryNotFoundException, for example a path on a drive that does not exist, is
            ' ignored so Load continues. Other errors fall to the outer Catch.
            If Directory.Exists(BackUpPath) = False Then
                Try
                    My.Computer.FileSystem.CreateDirectory(BackUpPath)
                Catch ex As DirectoryNotFoundException
                End Try
            End If
            txtBNackUpPath.Text = BackUpPath

            ' In auto-backup mode the form is hidden, the backup runs, and the Finally block then
            ' ends the process.
            If frmDatabsePatch.blnTDSAutobackUp = True Then
                Me.Hide()
                If Trim(txtBNackUpPath.Text) = "" Then
                    Dim strBackUpFolder As String
                    InputBox("Please give the Back up Folder Name." & vbCrLf & _
                     "Specify the folder / path on which you want to take the Backup.", "GalreRen e-TDS BackUp.")
                    If Trim(strBackUpFolder) = "" Then End
                End If
                ' The click handler does not use sender or e, so passing Load's arguments is
                ' enough.
                btnBackUp_Click(sender, e)
            End If

            ' ApplicationSetting.xml is read unconditionally. A missing file raises an error that
            ' the Catch reports, and the Finally block still runs.
            Dim dsApp As New DataSet
            dsApp.ReadXml(Application.StartupPath & "\ApplicationSetting.xml")

            If (dsApp.Tables(0).Select("KeyName ='ScheduleTime'")).Length > 0 Then
                Dim StrTime() As String

                ' The value is stored by btnOK_Click as "hh:mm" and AM/PM separated by a space;
                ' "06:00 PM" splits into "06:00" and "PM".
                StrTime = Split(CStr(dsApp.Tables(0).Select("KeyName ='ScheduleTime'")(0)("KeyValue")), " ")

                mskTime.Text = StrTime(0)
                cboAMPM.Text = StrTime(1)
            Else
                mskTime.Text = "06:00"
                cboAMPM.SelectedIndex = 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' The Finally block runs on both success and error. In auto-backup mode, End stops the
            ' process at once, without raising FormClosing.
            txtBNackUpPath.BackColor = Color.White
            txtRestorePath.BackColor = Color.White
            ConnectToBackDatabase = True
            If frmDatabsePatch.blnTDSAutobackUp = True Then
                End
            End If
        End Try
    End Sub
    Private Sub btnBackUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBackUp.Click
        ' Any runtime error jumps to E1, which either retries once or reports the error and
        ' finishes at E2.
        On Error GoTo E1
        Dim strSharedFolderPath As String = ""
        Dim blnTriedAgain As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        If Trim(txtBNackUpPath.Text) = "" Then
            MsgBox("Please specify the Path on which you want to take the backup.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
TryAgain:
        ConnectToDatabase()

        ' The file name carries today's date formatted as two-digit day, abbreviated month and
        ' four-digit year. Because the statement uses INIT, a second backup on the same day
        ' overwrites the first in the same file.
        BackUpPath = txtBNackUpPath.Text & "\" & "GalreRen e-TDS 2015 - " & Format(Today, "dd MMM yyyy") & ".bak"
        ' Opens the connection only if ConnectToDatabase left it closed, so an already open
        ' connection is reused.
        If cnTPTDS.State <> ConnectionState.Open Then cnTPTDS.Open()
        strSQL = "BACKUP DATABASE [GalreRenTDS] TO  DISK = @BackupFile WITH NOFORMAT, INIT,  NAME = N'GalreRenTDS-Full Database Backup', SKIP, NOREWIND, NOUNLOAD,  STATS = 10"
        sqlCmdTPForms = New SqlCommand(strSQL, cnTPTDS)
        sqlCmdTPForms.Parameters.AddWithValue("@BackupFile", BackUpPath)
        ' Zero means no command timeout, because a full backup can run for a long time. The STATS
        ' progress messages are not read.
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()

        Dim strDestFolderPath As String = txtBNackUpPath.Text & "\" & "Folder15 "
        'copy attached files
        strSQL = "Select SharedFolderPath From TDS_Option"
        ' With no result rows, ExecuteScalar returns Nothing, which compares equal to "" in VB, so
        ' the attachment copy is skipped.
        If Not strTDSConnectionString = "" Then
            strSharedFolderPath = New SqlCommand(strSQL, cnTPTDS).ExecuteScalar
            If Not strSharedFolderPath = "" Then
                CopyDirectory(strSharedFolderPath, strDestFolderPath)
            End If
        End If
        ' Reached after a successful first attempt or a successful retry; GoTo E2 then skips the
        ' error block.
        MsgBox("Backup & Restore Manager has successfully backed up database to folder" & vbCrLf & BackUpPath.ToString, MsgBoxStyle.Information)
        GoTo E2
E1:
        ' Error 5 closes the connection and jumps back to TryAgain once to reconnect and rerun the
        ' whole backup. Any other error, or a second one, is shown, and cleanup runs at E2.
        If Err.Number = 5 And Not blnTriedAgain Then
            blnTriedAgain = True
            cnTPTDS.Close()
            Resume TryAgain
        Else
            MsgBox(Err.Description, MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Resume E2
        End If
' Common exit for success and error: closes the shared connection and restores the cursor.
E2:
        If cnTPTDS.State = ConnectionState.Open Then cnTPTDS.Close()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Copies sourcePath recursively into destPath and creates folders as needed. Existing files
    ''' are overwritten, and files found only in the destination are left in place.
    ''' </summary>
    Private Shared Sub CopyDirectory(sourcePath As String, destPath As String)
        If Not Directory.Exists(destPath) Then
            Directory.CreateDirectory(destPath)
        End If
        For Each sourceFile As String In Directory.GetFiles(sourcePath)
            Dim dest As String = Path.Combine(destPath, Path.GetFileName(sourceFile))
            File.Copy(sourceFile, dest, True)
        Next sourceFile
        For Each folder As String In Directory.GetDirectories(sourcePath)
            Dim dest As String = Path.Combine(destPath, Path.GetFileName(folder))
            CopyDirectory(folder, dest)
        Next folder
    End Sub
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Me.Cursor = Cursors.WaitCursor
        ' Runs before validation; DatabaseFilePath and LogFilePath, used as MOVE targets below,
        ' must be set by the time the RESTORE runs.
        GetDBFilePath()
        If Trim(txtRestorePath.Text) = "" Then
            MsgBox("Please specify the Path from which you want to restore the data.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Case-insensitive check of the last four characters, so both "x.bak" and "X.BAK" pass.
        If UCase(Microsoft.VisualBasic.Right(txtRestorePath.Text, 4)) <> ".BAK" Then
            MsgBox("Not a valid backup file.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If Dir(txtRestorePath.Text, FileAttribute.Normal) = "" Then
            MsgBox("File Not Exist.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' With FileAttribute.Normal, Dir does not match folders, so CreateDirectory is called each
        ' time. CreateDirectory does not fail on an existing folder.
        Dim strTempPath As String = "C:\TempBackUp"
        If Dir(strTempPath, FileAttribute.Normal) = "" Then
            My.Computer.FileSystem.CreateDirectory(strTempPath)
        End If

        ' Any earlier copy is deleted first, so the restore always reads the file just chosen.
        If My.Computer.FileSystem.FileExists(strTempPath + "\GalreRen e-TDS 2015.Bak") Then
            My.Computer.FileSystem.DeleteFile(strTempPath + "\GalreRen e-TDS 2015.Bak")
        End If

        My.Computer.FileSystem.CopyFile(txtRestorePath.Text, strTempPath + "\GalreRen e-TDS 2015.Bak")

        Try
        ConnectToDatabase()

        ' Disconnects every other session and rolls back its open transactions, because RESTORE
        ' with REPLACE needs exclusive access to the database.
        strSQL = "ALTER DATABASE [GalreRenTDS] SET Single_User WITH Rollback Immediate"
        sqlCmdTPForms = New SqlCommand(strSQL, cnTPTDS)
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()

        ' REPLACE overwrites the existing database. MOVE sends the logical files GalreRenTDS and
        ' GalreRenTDS_log to DatabaseFilePath and LogFilePath, and these names must match the
        ' logical names inside the backup.
        strSQL = "Restore database GalreRenTDS from disk=@BackupFile WITH NOUNLOAD,  REPLACE,  STATS = 10, Move 'GalreRenTDS' To @DataFile, MOVE 'GalreRenTDS_log' To @LogFile"
        sqlCmdTPForms = New SqlCommand(strSQL, cnTPTDS)
        sqlCmdTPForms.Parameters.AddWithValue("@BackupFile", strTempPath + "\GalreRen e-TDS 2015.Bak")
        sqlCmdTPForms.Parameters.AddWithValue("@DataFile", DatabaseFilePath)
        sqlCmdTPForms.Parameters.AddWithValue("@LogFile", LogFilePath)
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()
        ' Returns the database to normal multi-user access after the restore completes.
        strSQL = "ALTER DATABASE [GalreRenTDS] SET Multi_User"
        sqlCmdTPForms = New SqlCommand(strSQL, cnTPTDS)
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()

        sqlCmdTPForms = New SqlCommand(strSQL, cnTPTDS)
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()

        MsgBox("Back & Restore Manager has successfully restored the data.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Try
                sqlCmdTPForms = New SqlCommand("ALTER DATABASE [GalreRenTDS] SET Multi_User", cnTPTDS)
                sqlCmdTPForms.ExecuteNonQuery()
            Catch
            End Try
        End Try
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub btnChangeBackUpPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeBackUpPath.Click
        MsgBox("Give the Path on which the Database Server is present.", MsgBoxStyle.Information)
        ' Cancel leaves both the text box and the settings file unchanged.
        Dim fldr As New FolderBrowserDialog
        If fldr.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            txtBNackUpPath.Text = fldr.SelectedPath
            ' Updates row 0, or adds it if the table is empty, so the file keeps one Path row.
            If dsApplicationSetting.Tables(0).Rows.Count > 0 Then
                dsApplicationSetting.Tables(0).Rows(0).Item(0) = txtBNackUpPath.Text
            Else
                Dim row1 As DataRow = dsApplicationSetting.Tables(0).NewRow
                row1.Item(0) = txtBNackUpPath.Text
                dsApplicationSetting.Tables(0).Rows.Add(row1)
            End If
            ' Writes only table 0; Load reads it back with ReadXml as the first table.
            dsApplicationSetting.Tables(0).WriteXml(Application.StartupPath & "\GalreRen e-TDS 2015 Auto Backup.xml")
        End If
    End Sub
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' No filter is set; the .bak extension is checked later by btnRestore_Click.
        Dim flOpen As New OpenFileDialog
        If flOpen.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            txtRestorePath.Text = flOpen.FileName
        End If
    End Sub
    Private Sub btnAttachDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttachDatabase.Click
        On Error GoTo E1

        Dim strDatabaseFilePath As String
        Dim strMasterConnectionString As String = ""
        Dim ds As New DataSet

        ' If the file is missing, ds has no tables and ds.Tables(0) below raises an error that
        ' goes to E1.
        If Dir(Application.StartupPath & "\ApplicationSetting.xml", FileAttribute.Normal) <> "" Then
            ds.ReadXml(Application.StartupPath & "\ApplicationSetting.xml")
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim flOpen As New OpenFileDialog
        ' The dialog lists only .mdf files.
        flOpen.DefaultExt = ".mdf"
        flOpen.Filter = "bak File (*.mdf)|*.mdf"
        If flOpen.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            strDatabaseFilePath = flOpen.FileName
        Else
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Only the folder of the chosen .mdf is kept. The attach below expects GalreRenTDS.mdf and
        ' GalreRenTDS_log.ldf in that folder, whatever file was picked.
        strDatabaseFilePath = Directory.GetParent(strDatabaseFilePath).FullName

        If strMasterConnectionString = "" Then
            If (ds.Tables(0).Select("KeyName ='SQLConnectionString'")).Length > 0 Then
                strMasterConnectionString = ds.Tables(0).Select("KeyName ='SQLConnectionString'")(0)("KeyValue")
            End If
        End If

        ' Points the connection at master by replacing the database name. Replace is
        ' case-sensitive, so the saved string must contain the name exactly as written here.
        strMasterConnectionString = strMasterConnectionString.Replace("GalreRenTDS", "Master")


        cnTPTDS = New SqlConnection(strMasterConnectionString)
        ' Opens the connection; the state check that follows reopens it only if it is still
        ' closed.
        cnTPTDS.Open()
        If cnTPTDS.State = ConnectionState.Closed Then
            cnTPTDS.Open()
        End If
        Dim cmdMaster As New SqlCommand
        Dim strCmd As String = "select * from sys.databases where name='GalreRenTDS'"

        Dim sq As New SqlCommand(strCmd, cnTPTDS)
        sq.CommandTimeout = 0
        Dim sdr As SqlDataReader = sq.ExecuteReader()
        ' Attaches only when sys.databases has no row for the database. If the database already
        ' exists, nothing is done and no message appears. The IF NOT EXISTS in the batch repeats
        ' the check on the server.
        If sdr.HasRows = False Then
            sdr.Read()
            sdr.Close()
            strCmd = "IF NOT EXISTS (select * from sys.databases sd where name = N'GalreRenTDS') "
            strCmd = strCmd & vbCrLf & " BEGIN "
            ' Apostrophes in the folder are doubled so the path stays a valid N'...' literal.
            strCmd = strCmd & vbCrLf & "CREATE DATABASE [GalreRenTDS] ON (FILENAME = N'" & strDatabaseFilePath.Replace("'", "''") & "\" & "GalreRenTDS.mdf'), (FILENAME = N'" & strDatabaseFilePath.Replace("'", "''") & "\" & "GalreRenTDS_log.ldf') FOR ATTACH "
            strCmd = strCmd & vbCrLf & " End "
            ' Runs in the same batch right after the attach, setting TRUSTWORTHY and enabling
            ' Service Broker on the attached database.
            strCmd = strCmd & vbCrLf & "ALTER DATABASE [GalreRenTDS] SET TRUSTWORTHY ON "
            strCmd = strCmd & vbCrLf & "ALTER DATABASE [GalreRenTDS] SET enable_broker "

            cmdMaster = New SqlCommand(strCmd, cnTPTDS)
            cmdMaster.ExecuteNonQuery()
            cnTPTDS.Close()
            MessageBox.Show("Database Attach Successfully from - " & strDatabaseFilePath, "GalreRen e-TDS", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        GoTo E2
E1:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        MsgBox("Database not attach.", MsgBoxStyle.Information)
        Me.Cursor = Cursors.Default
        Resume E2
E2:
        If cnTPTDS.State = ConnectionState.Open Then cnTPTDS.Close()
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub btnDetachDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetachDatabase.Click
        On Error GoTo E1
        ' Answering No leaves before any file or connection is touched.
        If MessageBox.Show("Are you sure want to Detach Database.?", "GalreRen e-TDS", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim strMasterConnectionString As String = ""
        Dim ds As New DataSet
        If Dir(Application.StartupPath & "\ApplicationSetting.xml", FileAttribute.Normal) <> "" Then
            ds.ReadXml(Application.StartupPath & "\ApplicationSetting.xml")
        End If
        If strMasterConnectionString = "" Then
            If (ds.Tables(0).Select("KeyName ='SQLConnectionString'")).Length > 0 Then
                strMasterConnectionString = ds.Tables(0).Select("KeyName ='SQLConnectionString'")(0)("KeyValue")
            End If
        End If
        strMasterConnectionString = strMasterConnectionString.Replace("GalreRenTDS", "Master")

        cnTPTDS = New SqlConnection(strMasterConnectionString)
        cnTPTDS.Open()
        If cnTPTDS.State = ConnectionState.Closed Then cnTPTDS.Open()
        Dim strConnName As String = ""
        ' Lists the logins that have sessions on the database, one row per login. Any row blocks
        ' the detach: the logins are shown and control jumps to E2.
        strSQL = "SELECT loginame as LoginName FROM sys.sysprocesses WHERE  DB_NAME(dbid)='GalreRenTDS' GROUP BY dbid, loginame"
        Dim da As New SqlDataAdapter(strSQL, cnTPTDS)
        Dim dt As New DataTable

        da.Fill(dt)
        If dt.Rows.Count > 0 Then
            For i As Int16 = 0 To dt.Rows.Count - 1
                strConnName = strConnName & vbCrLf & dt.Rows(i).Item(0).ToString
            Next
            MessageBox.Show("Database already in use following Machine " & strConnName, "GalreRen e-TDS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GoTo E2
        End If
        strConnName = ""
        Dim strDatabaseFilePath As String
        ' file_id 1 is the primary data file, so the first row gives the folder reported after the
        ' detach.
        strSQL = "SELECT physical_Name FROM sys.master_files WHERE database_id = DB_ID('GalreRenTDS') ORDER BY file_id"
        sqlCmdTPForms = New SqlCommand(strSQL, cnTPTDS)
        Dim myReader As SqlDataReader = sqlCmdTPForms.ExecuteReader()
        If myReader.HasRows Then
            myReader.Read()
            ' A NULL path becomes "", and Directory.GetParent("") throws, sending control to E1
            ' before the detach.
            strDatabaseFilePath = IIf(IsDBNull(myReader("physical_Name")), "", myReader("physical_Name"))
            strDatabaseFilePath = Directory.GetParent(strDatabaseFilePath).FullName
        End If
        myReader.Close()
        If cnTPTDS.State = ConnectionState.Closed Then cnTPTDS.Open()
        Dim strCmdDetach As String
        ' Passing 'False' for skipchecks makes sp_detach_db run UPDATE STATISTICS before
        ' detaching.
        strCmdDetach = "sp_detach_db 'GalreRenTDS', 'False'"
        sqlCmdTPForms = New SqlCommand(strCmdDetach, cnTPTDS)
        sqlCmdTPForms.CommandTimeout = 0
        sqlCmdTPForms.ExecuteNonQuery()
        cnTPTDS.Close()
        MessageBox.Show("Database Detach Successfully in - " & strDatabaseFilePath, "GalreRen e-TDS", MessageBoxButtons.OK, MessageBoxIcon.Information)
        GoTo E2
E1:
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Me.Cursor = Cursors.Default
        Resume E2
E2:
        If cnTPTDS.State = ConnectionState.Open Then cnTPTDS.Close()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim service As TaskScheduler.ITaskService = New TaskScheduler.TaskSchedulerClass()
        Dim strTime() As String
        ' Converts to 24-hour time: "06:00" with "PM" formats as "18:00:00 PM", and element 0 is
        ' "18:00:00". CDate parses using the current culture.
        strTime = Split(Format(CDate(mskTime.Text & " " & cboAMPM.Text), "HH:mm:ss tt"), " ")
        Dim time As String
        time = strTime(0)

        service.Connect()

        Dim folder As TaskScheduler.ITaskFolder

        Dim taskDefinition As TaskScheduler.ITaskDefinition
        ' The flags argument of NewTask must be 0.
        taskDefinition = service.NewTask(0)
        ' If an earlier run is still active when the trigger fires, the new start is skipped.
        taskDefinition.Settings.MultipleInstances = TaskScheduler._TASK_INSTANCES_POLICY.TASK_INSTANCES_IGNORE_NEW
        taskDefinition.RegistrationInfo.Description = "GalreRen e-TDS Backup Schedule"
        taskDefinition.Principal.LogonType = TaskScheduler._TASK_LOGON_TYPE.TASK_LOGON_GROUP
        taskDefinition.Settings.Hidden = False

        'Define the time AND date
        Dim dailyTrigger As TaskScheduler.IDailyTrigger
        dailyTrigger = taskDefinition.Triggers.Create(TaskScheduler._TASK_TRIGGER_TYPE2.TASK_TRIGGER_DAILY)
        ' StartBoundary needs ISO form, yyyy-MM-dd, then T, then HH:mm:ss, so it starts today at
        ' the chosen time and repeats every day.
        Dim dte As String = String.Format("{0:yyyy-MM-dd}", DateTime.Now)
        dailyTrigger.StartBoundary = dte & "T" & time
        dailyTrigger.DaysInterval = 1

        'Add an action
        Dim action As TaskScheduler.IExecAction
        action = taskDefinition.Actions.Create(TaskScheduler._TASK_ACTION_TYPE.TASK_ACTION_EXEC)
        ' The task starts the application executable with a fixed argument, using the user's
        ' Documents folder as its working directory.
        action.Path = Application.StartupPath & "\VelteLor.exe"

        action.Arguments = "BackUpFromTDS"
        action.WorkingDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        folder = service.GetFolder("\")

        ' Flag 6 combines TASK_CREATE and TASK_UPDATE, so saving again replaces the task of the
        ' same name instead of failing. The user name and password are left empty.
        folder.RegisterTaskDefinition("GalreRenTDSAutoBackup", taskDefinition, _
            6, "", "", TaskScheduler._TASK_LOGON_TYPE.TASK_LOGON_NONE)

        ' ReleaseComObject returns the remaining reference count. Looping until it reaches zero
        ' drops every wrapper reference to the scheduler objects; objects that are no COM objects
        ' (the scheduler's stand-in off Windows) hold no such reference.
        While System.Runtime.InteropServices.Marshal.IsComObject(folder) AndAlso (System.Runtime.InteropServices.Marshal.ReleaseComObject(folder) >= 1)
            Application.DoEvents()
        End While
        folder = Nothing

        While System.Runtime.InteropServices.Marshal.IsComObject(dailyTrigger) AndAlso (System.Runtime.InteropServices.Marshal.ReleaseComObject(dailyTrigger) >= 1)
            Application.DoEvents()
        End While
        dailyTrigger = Nothing

        While System.Runtime.InteropServices.Marshal.IsComObject(action) AndAlso (System.Runtime.InteropServices.Marshal.ReleaseComObject(action) >= 1)
            Application.DoEvents()
        End While
        action = Nothing

        While System.Runtime.InteropServices.Marshal.IsComObject(taskDefinition) AndAlso (System.Runtime.InteropServices.Marshal.ReleaseComObject(taskDefinition) >= 1)
            Application.DoEvents()
        End While
        taskDefinition = Nothing

        While System.Runtime.InteropServices.Marshal.IsComObject(service) AndAlso (System.Runtime.InteropServices.Marshal.ReleaseComObject(service) >= 1)
            Application.DoEvents()
        End While
        service = Nothing

        ' Collecting and waiting for finalizers after the releases clears any remaining runtime
        ' wrappers.
        GC.Collect()
        GC.WaitForPendingFinalizers()

        ' Saved as time, a space and AM/PM, which is the form Load splits on a space.
        AddUpdateApplicationSetting("ScheduleTime", Trim(mskTime.Text) & " " & cboAMPM.Text)
        MessageBox.Show("GalreRen e-TDS Backup Schedule Successfully at " & mskTime.Text & cboAMPM.Text, "GalreRen e-TDS Backup")
    End Sub
    Private Sub cboAMPM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAMPM.SelectedIndexChanged
        ' Moves focus to OK after a choice so Enter confirms the schedule.
        btnOK.Focus()
    End Sub
    ''' <summary>
    ''' Updates or inserts a KeyName/KeyValue row and rewrites the whole file. The file must already
    ''' contain a table, because dsApp.Tables(0) is read even when the file is missing.
    ''' </summary>
    Private Sub AddUpdateApplicationSetting(ByVal KeyName As String, ByVal KeyValue As String)

        Dim CountRows As Int16
        Dim dtApp As New DataTable
        Dim dsApp As New DataSet

        If Dir(Application.StartupPath & "\ApplicationSetting.xml", FileAttribute.Normal) <> "" Then
            dsApp.ReadXml(Application.StartupPath & "\ApplicationSetting.xml")
        End If

        dtApp = dsApp.Tables(0)

        CountRows = dtApp.Rows.Count

        ' Select returns the matching rows; the first match gets the new value.
        If (dtApp.Select("KeyName = '" & KeyName & "'")).Length > 0 Then
            dtApp.Select("KeyName = '" & KeyName & "'")(0)("KeyValue") = KeyValue
        Else
            ' New rows are appended at the end: with 3 existing rows, CountRows becomes 4 and the
            ' row at index 3 is filled. Columns 0 and 1 are taken as KeyName and KeyValue.
            CountRows += 1
            dtApp.Rows.Add(dtApp.NewRow)
            dtApp.Rows(CountRows - 1)(0) = KeyName
            dtApp.Rows(CountRows - 1)(1) = KeyValue
        End If
        dsApp.WriteXml(Application.StartupPath & "\ApplicationSetting.xml")

    End Sub

    Private Sub btnBackupPathOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackupPathOK.Click
        ' Saves whatever path is typed in the text box, with the same single-row update as
        ' btnChangeBackUpPath_Click.
        If dsApplicationSetting.Tables(0).Rows.Count > 0 Then
            dsApplicationSetting.Tables(0).Rows(0).Item(0) = txtBNackUpPath.Text
        Else
            Dim row1 As DataRow = dsApplicationSetting.Tables(0).NewRow
            row1.Item(0) = txtBNackUpPath.Text
            dsApplicationSetting.Tables(0).Rows.Add(row1)
        End If
        dsApplicationSetting.Tables(0).WriteXml(Application.StartupPath & "\GalreRen e-TDS 2015 Auto Backup.xml")
    End Sub
    Public Property connect()
        Get
            Return _connect
        End Get
        Set(ByVal value)
            _connect = value
        End Set
    End Property
    Public Sub btnBackupFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackupFormat.Click
        ' CHECKDB with REPAIR_ALLOW_DATA_LOSS needs single-user mode and may delete data to repair
        ' damage, so the database is switched to single-user first and back to multi-user
        ' afterwards.
        If MessageBox.Show("Are you sure want to repair DataBase", "GalreRen e-TDS", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            strSQL = "alter database GalreRenTDS SET single_user with rollback immediate"
            connect.RunSql(strSQL)
            strSQL = "dbcc checkdb('GalreRenTDS' ,REPAIR_ALLOW_DATA_LOSS)"

            connect.RunSql(strSQL)
            strSQL = "ALTER DATABASE GalreRenTDS SET MULTI_USER"

            connect.RunSql(strSQL)
            MessageBox.Show("DataBase Repair Successfully.")
        End If
    End Sub
    Private Sub StartStop()
        ' Builds the Windows service name from the instance part: "PC\SQLEXPRESS" becomes "SQL
        ' Server (SQLEXPRESS)". A server name without a backslash throws here.
        strServerName = "SQL Server (" & strServerName.Split("\"c)(1) & ")"
        Dim objServiceControl As New ServiceController(strServerName)
        ' The shared connection is closed first because stopping the service would drop it.
        If cnTPTDS.State = ConnectionState.Open Then cnTPTDS.Close()
        ' Toggles the service: it is started when stopped or stopping, and stopped in every other
        ' state.
        If objServiceControl.Status.Equals(ServiceProcess.ServiceControllerStatus.Stopped) = True Or objServiceControl.Status.Equals(ServiceProcess.ServiceControllerStatus.StopPending) = True Then
            objServiceControl.Start()
        Else
            objServiceControl.Stop()
        End If
    End Sub
End Class
