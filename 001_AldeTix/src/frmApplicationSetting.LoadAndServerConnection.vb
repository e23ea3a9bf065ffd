' Fills the application-settings form from stored key/value rows, then builds and tests a SQL
' Server connection string from the form's fields. On load, each setting is found by KeyName in
' the first table of dsApplicationSetting, and the first match's KeyValue is used.
' TaxPro_TDS.blnIsMySql decides whether the SQL Server fields or the MySQL fields are filled; the
' shared folder, product and server type follow in both cases. Changes to the server, version,
' type, authentication, user and password fields call MakeConnectionString, which writes its
' result into txtConnectionString. The test button opens that text against the master catalog and
' records the outcome in blnSuccess.
Imports TPITTDSTools
Imports RestSharp
Imports System.Security.AccessControl
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports Microsoft.Win32

Partial Public Class frmApplicationSetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A missing key leaves the control's designer value unless a default is given below. Controls
    ''' are wired to change handlers, so filling the server name, authentication mode, user and
    ''' password here already rebuilds txtConnectionString step by step.
    ''' </summary>
    Private Sub frmApplicationSetting_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failing statement, such as a KeyValue that cannot be assigned to its target, is
        ' skipped and loading goes on with the next line.
        On Error Resume Next

        Me.BackColor = frmAssesseeIndex.BackColor

        ' Background images are copied from another form's button only when theming is on; the
        ' back colour above is copied in every case.
        If Not TaxPro_TDS.blnNoTheme Then
            grpDataBaseSetting.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            GroupBox2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            GroupBox3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            grpSystemReq1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            grpUserDetails.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        End If

        'Choose Which DB
        If Not TaxPro_TDS.blnIsMySql Then
            if dsApplicationSetting.Tables(0).Select("KeyName ='InstanceName'").length > 0 Then
                cboInstanceName.Text = dsApplicationSetting.Tables(0).Select("KeyName ='InstanceName'")(0)("KeyValue")
            End if

            if dsApplicationSetting.Tables(0).Select("KeyName ='SQlServerName'").length > 0 Then
                strSQLServerName = dsApplicationSetting.Tables(0).Select("KeyName ='SQlServerName'")(0)("KeyValue")
                txtServerNameWithInstance.Text = strSQLServerName
            End if

            If dsApplicationSetting.Tables(0).select("KeyName ='ServerVersion'").Length > 0 Then
                txtSQLServerVerion.Text = dsApplicationSetting.Tables(0).select("KeyName ='ServerVersion'")(0)("KeyValue")
            End If

            If dsApplicationSetting.Tables(0).select("KeyName ='SQLServerType'").Length > 0 Then
                cboSQLServerType.text = dsApplicationSetting.Tables(0).select("KeyName ='SQLServerType'")(0)("KeyValue")
            End if

            If dsApplicationSetting.Tables(0).select("KeyName ='AuthenticationMode'").Length > 0 Then
                ' Val turns the stored text into a number, so non-numeric text gives 0 (Windows
                ' authentication), while a missing key defaults to 1 (SQL authentication). Setting
                ' SelectedIndex fires cboAuthenticationMode_SelectedIndexChanged, which enables or
                ' disables the user group.
                intAuthenticationMode = Val(dsApplicationSetting.Tables(0).select("KeyName ='AuthenticationMode'")(0)("KeyValue"))
            Else
                intAuthenticationMode = 1
            End If
            cboAuthenticationMode.SelectedIndex = intAuthenticationMode

            If dsApplicationSetting.Tables(0).select("KeyName ='UserName'").Length > 0 Then
                strUserID = dsApplicationSetting.Tables(0).select("KeyName ='UserName'")(0)("KeyValue")
            Else
                ' With no stored user name, SQL authentication gets the login sa and Windows
                ' authentication gets an empty name.
                If cboAuthenticationMode.SelectedIndex = 1 Then
                    strUserID = "sa"
                Else
                    strUserID = ""
                End If
            End If
            txtUserID.Text = strUserID


            If dsApplicationSetting.Tables(0).select("KeyName ='Password'").Length > 0 Then
                strPassword = dsApplicationSetting.Tables(0).select("KeyName ='Password'")(0)("KeyValue")
            Else
                strPassword = ""
            End If
            txtPassword.Text = strPassword

            ' strRegConnectionString later decides whether GetSharedFolderPath is asked for the
            ' shared folder.
            If dsApplicationSetting.Tables(0).select("KeyName ='SQLConnectionString'").Length > 0 Then
                strRegConnectionString = dsApplicationSetting.Tables(0).select("KeyName ='SQLConnectionString'")(0)("KeyValue")
            Else
                strRegConnectionString = ""
            End If


            If dsApplicationSetting.Tables(0).select("KeyName ='ServerPCName'").Length > 0 Then
                txtMachineName.Text = dsApplicationSetting.Tables(0).select("KeyName ='ServerPCName'")(0)("KeyValue")
            End If
            ' When no server PC name is stored, or the stored one is empty, this machine's name is
            ' used.
            If txtMachineName.Text = "" Then
                txtMachineName.Text = System.Windows.Forms.SystemInformation.ComputerName
            End If

            If dsApplicationSetting.Tables(0).select("KeyName ='CompanyName'").Length > 0 Then
                txtCompanyName.Text = dsApplicationSetting.Tables(0).select("KeyName ='CompanyName'")(0)("KeyValue")
            End If

        Else
            If dsApplicationSetting.Tables(0).select("KeyName ='DBType'").Length > 0 Then
                If dsApplicationSetting.Tables(0).select("KeyName ='DBType'")(0)("KeyValue") = "MySQL" Then
                    chkMySql.Checked = True
                End If
            End If

            ' A stored MySQL connection string that lacks the fixed marker text (compared in upper
            ' case) is treated as encrypted. The flag then makes the host, user, password, port
            ' and connection-string fields be decrypted once all of them are read.
            Dim blnEncrypted As Boolean = False
            If dsApplicationSetting.Tables(0).select("KeyName ='MYSQLConnectionString'").Length > 0 Then
                txtMySQLConString.Text = dsApplicationSetting.Tables(0).select("KeyName ='MYSQLConnectionString'")(0)("KeyValue")
                If Not UCase(txtMySQLConString.Text).Contains("TAXPROTDS") Then
                    blnEncrypted = True
                    txtMySQLConString.Text = DecryptString(txtMySQLConString.Text)
                    strRegConnectionString = txtMySQLConString.Text
                End If

            End If

            If dsApplicationSetting.Tables(0).select("KeyName ='MYSQLInstance'").Length > 0 Then
                txtMySqlInstance.Text = dsApplicationSetting.Tables(0).select("KeyName ='MYSQLInstance'")(0)("KeyValue")
            End If

            If dsApplicationSetting.Tables(0).select("KeyName ='MySQLHost'").Length > 0 Then
                txtMySQLHost.Text = dsApplicationSetting.Tables(0).select("KeyName ='MySQLHost'")(0)("KeyValue")
            End If

            If dsApplicationSetting.Tables(0).select("KeyName ='MySQLDBName'").Length > 0 Then
                txtMySQLDBName.Text = dsApplicationSetting.Tables(0).select("KeyName ='MySQLDBName'")(0)("KeyValue")
            End If

            If dsApplicationSetting.Tables(0).select("KeyName ='MySQLUserID'").Length > 0 Then
                txtMySQLUserID.Text = dsApplicationSetting.Tables(0).select("KeyName ='MySQLUserID'")(0)("KeyValue")
            End If

            If dsApplicationSetting.Tables(0).select("KeyName ='MySQLPwd'").Length > 0 Then
                txtMySQLPwd.Text = dsApplicationSetting.Tables(0).select("KeyName ='MySQLPwd'")(0)("KeyValue")
            End If

            If dsApplicationSetting.Tables(0).select("KeyName ='MySQLPort'").Length > 0 Then
                txtMySQLPort.Text = dsApplicationSetting.Tables(0).select("KeyName ='MySQLPort'")(0)("KeyValue")
            End If

            If blnEncrypted Then
                txtMySQLHost.Text = DecryptString(txtMySQLHost.Text)
                ' One specific decrypted host value is replaced by another fixed host before it is
                ' shown.
                If txtMySQLHost.Text = "203.0.113.10" Then
                    txtMySQLHost.Text = "203.0.113.20"
                End If
                txtMySQLUserID.Text = DecryptString(txtMySQLUserID.Text)
                txtMySQLPwd.Text = DecryptString(txtMySQLPwd.Text)
                txtMySQLConString.Text = DecryptString(txtMySQLConString.Text)
                txtMySQLPort.Text = DecryptString(txtMySQLPort.Text)
            End If


            If dsApplicationSetting.Tables(0).select("KeyName ='DumpFilePath'").Length > 0 Then
                txtMySqlDumpFilePath.Text = dsApplicationSetting.Tables(0).select("KeyName ='DumpFilePath'")(0)("KeyValue")
            End If

            If dsApplicationSetting.Tables(0).select("KeyName ='ServerPCName'").Length > 0 Then
                txtMachineNameMySql.Text = dsApplicationSetting.Tables(0).select("KeyName ='ServerPCName'")(0)("KeyValue")
            End If
            If txtMachineNameMySql.Text = "" Then
                txtMachineNameMySql.Text = System.Windows.Forms.SystemInformation.ComputerName
            End If

        End If

        'Shared Folder 
        If dsApplicationSetting.Tables(0).select("KeyName ='SharedFolder'").Length > 0 Then
            txtSharedPath.Text = dsApplicationSetting.Tables(0).select("KeyName ='SharedFolder'")(0)("KeyValue")
        Else
            Dim blnFormsInstallation As Boolean
            Dim blnAISInstallation As Boolean

            If strRegConnectionString <> "" Then

                ' From here, an error in GetSharedFolderPath jumps to L2, shows a message and
                ' resumes at L0, so the product and server type settings below are not loaded.
                On Error GoTo L2
                If GetSharedFolderPath() <> "" Then
                    txtSharedPath.Text = GetSharedFolderPath()
                End If

            End If

            If txtSharedPath.Text = "" Then
                ' Error skipping is restored so that missing registry values do not stop the load.
                On Error Resume Next
                ' The installation type chooses which registry value is read: Client reads the
                ' server path and also overwrites the machine name, while Server and any other
                ' value read the local path.
                Dim strInstallationType As String = Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\TaxPro Forms", "Forms Installation", "")
                If strInstallationType = "Server" Then
                    blnFormsInstallation = True
                ElseIf strInstallationType = "Client" Then
                    blnAISInstallation = True
                End If

                If blnAISInstallation Then
                    txtSharedPath.Text = Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\Shared", "TPDBPathServer", "")
                    txtMachineName.Text = Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\Shared", "SitekeyServerPCName", "")
                ElseIf blnFormsInstallation Then
                    txtSharedPath.Text = Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\Shared", "TPDBPath", "")
                Else
                    txtSharedPath.Text = Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\Shared", "TPDBPath", "")
                End If

                ' The file name is replaced by SQLData by scanning back to the last backslash. For
                ' example, C:\App\DB\file.mdb (18 characters) is scanned from position 17, the
                ' backslash at 10 is found, and the result is C:\App\DB\SQLData.
                For Count As Integer = Len(txtSharedPath.Text) - 1 To 0 Step -1
                    If Mid(txtSharedPath.Text, Count, 1) = "\" Then
                        txtSharedPath.Text = Mid(txtSharedPath.Text, 1, Count) & "SQLData"
                        Exit For
                    End If
                Next

            End If

        End If


        'Product
        If dsApplicationSetting.Tables(0).select("KeyName ='ProductType'").Length > 0 Then
            ' STANDARD and CORPORATE select their own radio buttons; any other value, or no stored
            ' value, selects Professional.
            If dsApplicationSetting.Tables(0).select("KeyName ='ProductType'")(0)("KeyValue") = "STANDARD" Then
                radStandard.Checked = True
            ElseIf dsApplicationSetting.Tables(0).select("KeyName ='ProductType'")(0)("KeyValue") = "CORPORATE" Then
                radCorporate.Checked = True
            Else
                radProfessional.Checked = True
            End If
        Else
            radProfessional.Checked = True
        End If

        'ServerType
        If dsApplicationSetting.Tables(0).select("KeyName ='ServerType'").Length > 0 Then
            ' A CloudServer value checks the static-IP box in SQL Server mode and the cloud-server
            ' box in MySQL mode.
            If Not TaxPro_TDS.blnIsMySql Then
                If dsApplicationSetting.Tables(0).select("KeyName ='ServerType'")(0)("KeyValue") = "CloudServer" Then
                    chkStaticIP.Checked = True
                End If
            Else
                If dsApplicationSetting.Tables(0).select("KeyName ='ServerType'")(0)("KeyValue") = "CloudServer" Then
                    chkCloudServer.Checked = True
                End If
            End If
        End If

        GoTo L0

L2:
        MsgBox("Error at frmApplicationSetting : frmApplicationSetting_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

L0:

    End Sub

    ''' <summary>
    ''' Rows of dt are read by the combo's selected index, so dt must list the instances in the same
    ''' order as the combo. Column 0 is the server, column 1 the instance (joined with a backslash
    ''' when present) and column 3 the version text.
    ''' </summary>
    Private Sub cboInstanceName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboInstanceName.SelectedIndexChanged
        If dt.Rows.Count > 0 Then
            If dt.Rows(Me.cboInstanceName.SelectedIndex).Item(1).ToString <> "" Then
                txtServerNameWithInstance.Text = dt.Rows(Me.cboInstanceName.SelectedIndex).Item(0).ToString + "\" + dt.Rows(Me.cboInstanceName.SelectedIndex).Item(1).ToString
            Else
                txtServerNameWithInstance.Text = dt.Rows(Me.cboInstanceName.SelectedIndex).Item(0).ToString
            End If

            txtSQLServerVerion.Text = dt.Rows(Me.cboInstanceName.SelectedIndex).Item(3).ToString
            If txtSQLServerVerion.Text.Length > 0 Then
                ' Only the first two characters of the version are parsed. 10.50.1600 gives 10 and
                ' SQL Server 2008, while 9.00.1399 gives Val("9.") = 9 and SQL Server 2005; any
                ' other major leaves the type and label unchanged.
                Select Case Val(txtSQLServerVerion.Text.Substring(0, 2))
                    Case 9
                        cboSQLServerType.Text = "SQL Server 2005"
                        lblSQLVersion.Text = "SQL 2005"
                    Case 10
                        cboSQLServerType.Text = "SQL Server 2008"
                        lblSQLVersion.Text = "SQL 2008"
                    Case 11
                        cboSQLServerType.Text = "SQL Server 2012"
                        lblSQLVersion.Text = "SQL 2012"
                End Select
            End If

            ' Choosing an instance always switches to SQL authentication, which enables the user
            ' details through its change handler, before the string is rebuilt.
            cboAuthenticationMode.SelectedIndex = 1
            MakeConnectionString()
        End If
    End Sub
    ''' <summary>
    ''' Returns a connection string built from the server, authentication mode and credentials, and
    ''' shows it in txtConnectionString. For example, server PC1\SQLEXPRESS with mode 0 gives "Data
    ''' Source =PC1\SQLEXPRESS ; Integrated Security=True ;". Callers in this class ignore the
    ''' return value and rely on the text box.
    ''' </summary>
    Private Function MakeConnectionString() As String
        ' With no server or no authentication chosen, it returns empty and leaves
        ' txtConnectionString as it was.
        If Trim(txtServerNameWithInstance.Text) = "" Or cboAuthenticationMode.SelectedIndex = -1 Then
            MakeConnectionString = ""
            Exit Function
        End If

        MakeConnectionString = "Data Source =" + Trim(txtServerNameWithInstance.Text)
        ' Any index other than 0 or 1 keeps just the Data Source part.
        Select Case cboAuthenticationMode.SelectedIndex
            Case 0
                MakeConnectionString = MakeConnectionString + " ; " + "Integrated Security=True" + " ;"
            Case 1
                ' SQL authentication needs both a user and a password. If either is blank, the
                ' function returns empty without updating the text box, so the box keeps the last
                ' complete string.
                If Trim(txtUserID.Text) = "" Or Trim(txtPassword.Text) = "" Then
                    MakeConnectionString = ""
                    Exit Function
                End If

                MakeConnectionString = MakeConnectionString + " ; " + "Integrated Security=False" + " ; " + "User Id=" + Me.txtUserID.Text + " ; " + "Password=" + Me.txtPassword.Text + ";"

        End Select

        txtConnectionString.Text = MakeConnectionString

    End Function


    ''' <summary>
    ''' Index 1 means SQL authentication and is the only mode with editable user details.
    ''' </summary>
    Private Sub cboAuthenticationMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAuthenticationMode.SelectedIndexChanged
        If cboAuthenticationMode.SelectedIndex = 1 Then
            grpUserDetails.Enabled = True
        Else
            grpUserDetails.Enabled = False
        End If
        MakeConnectionString()
    End Sub

    ''' <summary>
    ''' Each field change here and below rebuilds the string so that txtConnectionString follows the
    ''' latest entries. The version and server type do not go into the string but still trigger a
    ''' rebuild.
    ''' </summary>
    Private Sub txtServerNameWithInstance_TextChanged(sender As Object, e As EventArgs) Handles txtServerNameWithInstance.TextChanged
        MakeConnectionString()
    End Sub

    Private Sub txtSQLServerVerion_TextChanged(sender As Object, e As EventArgs) Handles txtSQLServerVerion.TextChanged
        MakeConnectionString()
    End Sub

    Private Sub cboSQLServerType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSQLServerType.SelectedIndexChanged
        MakeConnectionString()
    End Sub

    Private Sub txtUserID_TextChanged(sender As Object, e As EventArgs) Handles txtUserID.TextChanged
        MakeConnectionString()
    End Sub

    Private Sub txtPassword_TextChanged(sender As Object, e As EventArgs) Handles txtPassword.TextChanged
        MakeConnectionString()
    End Sub

    ''' <summary>
    ''' Tests the text currently in txtConnectionString rather than a freshly built string, and sets
    ''' blnSuccess to the result.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As EventArgs) Handles btnTestConnection.Click
        On Error GoTo L1
        Dim SqlCon As SqlClient.SqlConnection = Nothing

        ' Stops a SQL-authentication test with an empty password before any connection is tried.
        If cboAuthenticationMode.SelectedIndex = 1 And txtPassword.Text = "" Then
            MsgBox("User Password not provided as you have selected SQL Authentication")
            blnSuccess = False
            Exit Sub
        End If

        ' A built string ends with a semicolon, so appending the master catalog and a 600-second
        ' timeout gives a well-formed string. An empty text box gives a string with no data
        ' source, and its Open fails into L1.
        Dim cString As String = txtConnectionString.Text + " Initial Catalog = master ; timeout=600 "
        SqlCon = New SqlClient.SqlConnection(cString)
        SqlCon.Open()

        If SqlCon.State = ConnectionState.Open Then
            MsgBox("Database Connection Successful")
            blnSuccess = True
        Else
            MsgBox("Database Connection fail")
            blnSuccess = False
        End If

        GoTo L0
L1:
        ' Any failure while creating or opening the connection reports a failed test and clears
        ' blnSuccess.
        blnSuccess = False
        MsgBox("Test Connection failed")
        Resume L0

L0:
        ' The connection is disposed on every path that reaches L0, including the error path.
        If SqlCon IsNot Nothing Then SqlCon.Dispose()

    End Sub

End Class
