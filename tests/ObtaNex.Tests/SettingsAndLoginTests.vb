' Application setting from the client list, and user management with the start's login dialog
' (password security on), as the program reaches them.
Public Class SettingsAndLoginTests
    Private Shared ReadOnly Database As String = New MySql.Data.MySqlClient.MySqlConnectionStringBuilder(ConnectionString).Database

    ''' <summary>Types the MySQL settings into the open settings form, tests the connection and saves.</summary>
    Private Shared Sub TestAndSave(password As String)
        Ui.Run(Sub()
                   Dim f = DefaultForm("frmApplicationSetting")
                   Field(Of Control)(f, "txtMySQLHost").Text = "127.0.0.1"
                   Field(Of Control)(f, "txtMySQLPort").Text = "3306"
                   Field(Of Control)(f, "txtMySQLUserID").Text = "tds"
                   Field(Of Control)(f, "txtMySQLDBName").Text = Database
                   Field(Of Control)(f, "txtMySQLPwd").Text = password
                   Field(Of Button)(f, "btnTestConnectionMySql").PerformClick()
                   Field(Of Button)(f, "btnMySQLOk").PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Settings_ShowTheDatabase_RefuseAWrongPassword_AndSaveAWorkingOne()
        Program.Start()
        Dim settings = Path.Combine(Application.StartupPath, "ApplicationSetting.xml")
        Dim kept = File.ReadAllText(settings)
        Try
            Dim shown = Ui.Run(Function()
                                   Dim list = DefaultForm("frmAssesseeIndex")
                                   Invoke(list, "picSetting_Click", list, EventArgs.Empty)
                                   Return Field(Of Control)(DefaultForm("frmApplicationSetting"), "txtMySQLConString").Text
                               End Function)
            Assert.Contains("TAXPROTDS", shown)

            Ui.Messages.Clear()
            TestAndSave("wrong")
            Assert.Equal({"Test Connection failed.", "First Check the Test Connection and Then Try"}, Ui.Messages)

            Ui.Messages.Clear()
            TestAndSave("tds")
            Assert.Equal({"Database connection succeeded.."}, Ui.Messages)
            Dim saved As New DataSet
            saved.ReadXml(settings)
            Assert.Equal(Database, CStr(saved.Tables(0).Select("KeyName='MySQLDBName'")(0)("KeyValue")))
        Finally
            File.WriteAllText(settings, kept)
            Ui.Run(Sub() DefaultForm("frmApplicationSetting").Close())
        End Try
    End Sub

    ''' <summary>Shows the login dialog as the start does and types the user with each password in turn.</summary>
    Private Shared Sub LogIn(user As String, ParamArray passwords() As String)
        Dim tries As New Queue(Of String)(passwords)
        Dim typing As Boolean
        Dim before = Ui.DialogHandler
        Ui.DialogHandler = Function(f As Form)
                               If f.Name <> "frmLoginForm" OrElse typing OrElse tries.Count = 0 Then Return False
                               typing = True
                               Dim pwd = tries.Dequeue()
                               f.BeginInvoke(New MethodInvoker(Sub()
                                                                   Field(Of Control)(f, "txtUserName").Text = user
                                                                   Field(Of Control)(f, "txtPassword").Text = pwd
                                                                   Field(Of Button)(f, "OK").PerformClick()
                                                                   typing = False
                                                               End Sub))
                               Return True
                           End Function
        Try
            SetGlobal("blnLoginSuccess", False)
            Ui.Run(Sub() DefaultForm("frmLoginForm").ShowDialog(), 60)
        Finally
            Ui.DialogHandler = before
            Ui.Run(Sub() DefaultForm("frmLoginForm").Close())
        End Try
    End Sub

    <Fact>
    Public Sub WithPasswordSecurityOn_AUserMadeInUserManagementLogsIn_AndAWrongPasswordIsRefused()
        Program.Start()
        Dim user = "clerk" & (DateTime.Now.Ticks Mod 100000).ToString()
        Dim level = GlobalValue("strAccessLevel")
        ' Password security on, as TDS Options saves it: the main window offers User Management.
        SetGlobal("blnEnablePasswordSecurity", True)
        Try
            LogIn("Admin", "admin")
            Ui.Run(Sub()
                       Dim item = Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "UserManagementToolStripMenuItem")
                       item.Visible = True
                       item.PerformClick()
                       Dim users = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Name = "frmUserManagement")
                       Dim sheet As Object = Field(Of Object)(users, "sprUser_Sheet1")
                       Dim row As Integer = sheet.NonEmptyRowCount
                       If sheet.RowCount <= row Then sheet.RowCount = row + 1
                       sheet.Cells(row, 1).Text = user
                       sheet.Cells(row, 2).Text = "clerk#1"
                       sheet.Cells(row, 3).Text = "Clerk"
                       sheet.Cells(row, 5).Text = "No"
                       Field(Of Button)(users, "btnSaveUserDetails").PerformClick()
                       users.Close()
                   End Sub)
            Assert.Equal("clerk#1", CStr(Sql("Select UserPassword From TDS_UserManagement Where UserName='" & user & "'")))

            Ui.Messages.Clear()
            LogIn(user, "wrong", "clerk#1")
            Assert.Single(Ui.Messages)
            Assert.StartsWith("User Credential Mismatch", Ui.Messages(0))
            Assert.True(CBool(GlobalValue("blnLoginSuccess")))
            Assert.Equal(user, CStr(GlobalValue("strAppLoginUserName")))

            ' Its level has no Application Setting permission: the settings are refused.
            Ui.Messages.Clear()
            Ui.Run(Sub() Invoke(DefaultForm("frmAssesseeIndex"), "picSetting_Click", DefaultForm("frmAssesseeIndex"), EventArgs.Empty))
            Assert.Equal({"You don't have permission for Application/Database Setting. Contact your Admin User of e-TDS Software"}, Ui.Messages)
        Finally
            SetGlobal("strAccessLevel", level)
            SetGlobal("blnEnablePasswordSecurity", False)
            Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "UserManagementToolStripMenuItem").Visible = False)
            Sql("Delete From TDS_UserManagement Where UserName='" & user & "'")
        End Try
    End Sub
End Class
