' Application setting from the client list, as the program reaches it (user management and the
' start's login dialog: ..\AldeTix.Tests\LoginTests.vb, linked).
Public Class SettingsTests
    ''' <summary>
    ''' The database name comes from the shipped connection string, so the form is filled with the
    ''' database the program already uses, and the saved value can be compared against it.
    ''' </summary>
    Private Shared ReadOnly Database As String = New MySql.Data.MySqlClient.MySqlConnectionStringBuilder(ConnectionString).Database

    ''' <summary>Types the MySQL settings into the open settings form, tests the connection and saves.</summary>
    Private Shared Sub TestAndSave(password As String)
        ' All typing and clicks run in one UI action, because the form's default instance lives on
        ' the UI thread; the test click comes before OK, since the wrong-password case shows OK
        ' refusing without a passing test.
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
        ' Start copied the shipped settings here; the text is kept so the Finally can put it back
        ' after the save rewrites it.
        Dim settings = Path.Combine(Application.StartupPath, "ApplicationSetting.xml")
        Dim kept = File.ReadAllText(settings)
        Try
            Dim shown = Ui.Run(Function()
                                   Dim list = DefaultForm("frmAssesseeIndex")
                                   ' Clicking the settings picture on the client list opens
                                   ' frmApplicationSetting, whose connection-string box is then
                                   ' read on the same thread.
                                   Invoke(list, "picSetting_Click", list, EventArgs.Empty)
                                   Return Field(Of Control)(DefaultForm("frmApplicationSetting"), "txtMySQLConString").Text
                               End Function)
            Assert.Contains("TAXPROTDS", shown)

            Ui.Messages.Clear()
            TestAndSave("wrong")
            ' With no queued answers, the kit answers each box itself; a wrong password gives two
            ' boxes, the failed test and then OK's refusal.
            Assert.Equal({"Test Connection failed.", "First Check the Test Connection and Then Try"}, Ui.Messages)

            Ui.Messages.Clear()
            TestAndSave("tds")
            Assert.Equal({"Database connection succeeded.."}, Ui.Messages)
            Dim saved As New DataSet
            saved.ReadXml(settings)
            ' Reading the written XML back by its MySQLDBName key proves the save reached the
            ' file.
            Assert.Equal(Database, CStr(saved.Tables(0).Select("KeyName='MySQLDBName'")(0)("KeyValue")))
        Finally
            File.WriteAllText(settings, kept)
            Ui.Run(Sub() DefaultForm("frmApplicationSetting").Close())
        End Try
    End Sub
End Class
