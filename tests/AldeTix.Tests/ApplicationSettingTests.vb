' Application Setting (frmApplicationSetting), opened from the main window's menu.
Public Class ApplicationSettingTests
    ''' <summary>
    ''' The database name comes from the harness connection string, so the form is filled with, and
    ''' checked against, whatever database the tests connect to.
    ''' </summary>
    Private Shared ReadOnly Database As String = New MySql.Data.MySqlClient.MySqlConnectionStringBuilder(ConnectionString).Database

    ''' <summary>
    ''' Clicks the main window's menu item and then fetches the settings form by name; later steps
    ''' in a test reach the same open form again through DefaultForm.
    ''' </summary>
    Private Shared Function Open() As Form
        Dim main = DefaultForm("MDIParent1")
        Field(Of ToolStripMenuItem)(main, "ApplicationSettingToolStripMenuItem").PerformClick()
        Return DefaultForm("frmApplicationSetting")
    End Function

    ''' <summary>
    ''' Fills all five MySQL boxes; only the password changes between calls, so a refused and an
    ''' accepted connection test differ in that box alone, and the reopened connection string is
    ''' compared with these values.
    ''' </summary>
    Private Shared Sub TypeMySql(f As Form, password As String)
        Ctl(Of TextBox)(f, "txtMySQLHost").Text = "127.0.0.1"
        Ctl(Of TextBox)(f, "txtMySQLPort").Text = "3306"
        Ctl(Of TextBox)(f, "txtMySQLUserID").Text = "tds"
        Ctl(Of TextBox)(f, "txtMySQLDBName").Text = Database
        Ctl(Of TextBox)(f, "txtMySQLPwd").Text = password
    End Sub

    <Fact>
    Public Sub OpensWithTheSettingsTheProgramRunsOn()
        Program.Start()
        ' Messages are cleared after the start so that only what the connection test reports is
        ' compared.
        Ui.Messages.Clear()
        Try
            Dim host = Ui.Run(Function()
                                  Dim f = Open()
                                  ' The test connection is pressed on the values the form loaded,
                                  ' so its success shows that the settings the program already
                                  ' runs on reach the database.
                                  Ctl(Of Button)(f, "btnTestConnectionMySql").PerformClick()
                                  Return Ctl(Of TextBox)(f, "txtMySQLHost").Text
                              End Function)
            Assert.Equal("127.0.0.1", host)
            Assert.Equal({"Database connection succeeded.."}, Ui.Messages)
        Finally
            ' Closed in Finally so a failed assertion does not leave the settings form open for
            ' later tests.
            Ui.Run(Sub() DefaultForm("frmApplicationSetting").Close())
        End Try
    End Sub

    <Fact>
    Public Sub ShowsTheDatabaseSettingsRefusesAWrongPasswordAndSavesAWorkingOne()
        Program.Start()
        ' The settings file the form rewrites is put back afterwards, and the form closed.
        Dim settings = Path.Combine(Application.StartupPath, "ApplicationSetting.xml")
        ' The file text is kept before any save, and the Finally block writes it back, so the
        ' settings saved here do not outlive the test.
        Dim kept = File.ReadAllText(settings)
        Try
            Dim shown = Ui.Run(Function()
                                   Dim f = Open()
                                   Return Tuple.Create(Ctl(Of CheckBox)(f, "chkMySql").Checked, Ctl(Of TextBox)(f, "txtMySQLConString").Text)
                               End Function)
            Assert.True(shown.Item1)
            Assert.Contains("TAXPROTDS", shown.Item2)

            Ui.Messages.Clear()
            Ui.Run(Sub()
                       Dim f = DefaultForm("frmApplicationSetting")
                       TypeMySql(f, "wrong")
                       Ctl(Of Button)(f, "btnTestConnectionMySql").PerformClick()
                       Ctl(Of Button)(f, "btnMySQLOk").PerformClick()
                   End Sub)
            ' With the wrong password the connection test fails and OK then refuses to save; both
            ' messages are expected, in that order.
            Assert.Equal({"Test Connection failed.", "First Check the Test Connection and Then Try"}, Ui.Messages)

            Ui.Messages.Clear()
            Ui.Run(Sub()
                       Dim f = DefaultForm("frmApplicationSetting")
                       TypeMySql(f, "tds")
                       Ctl(Of Button)(f, "btnTestConnectionMySql").PerformClick()
                       Ctl(Of Button)(f, "btnMySQLOk").PerformClick()
                   End Sub)
            Assert.Equal({"Database connection succeeded.."}, Ui.Messages)
            ' The saved file is read as a table of KeyName and KeyValue rows; the lookup takes the
            ' first row for a key, so a missing key throws instead of returning a value.
            Dim saved As New DataSet
            saved.ReadXml(Path.Combine(Application.StartupPath, "ApplicationSetting.xml"))
            Dim value = Function(key As String) CStr(saved.Tables(0).Select("KeyName='" & key & "'")(0)("KeyValue"))
            Assert.Equal("MySQL", value("DBType"))
            Assert.Equal(Database, value("MySQLDBName"))
            ' The connection string is stored encrypted; the form shows it again as typed.
            Assert.DoesNotContain("Pwd=tds", value("MYSQLConnectionString"))
            ' Opening the form again shows the connection string built from the saved settings,
            ' which must match the host, user, port and password typed with the working password.
            Dim reopened = Ui.Run(Function() Ctl(Of TextBox)(Open(), "txtMySQLConString").Text)
            Assert.Equal("Server=127.0.0.1;Database=" & Database & ";Uid=tds;Pwd=tds;Port=3306", reopened)
        Finally
            File.WriteAllText(settings, kept)
            Ui.Run(Sub() DefaultForm("frmApplicationSetting").Close())
        End Try
    End Sub
End Class
