' User management and login with password security on: the start (frmAssesseeIndex_Load) shows
' frmLoginForm until a login succeeds; the Admin logs in, makes a user in frmUserManagement, and
' that user then logs in with its password after a wrong one is refused. The same file runs for
' both programs (ObtaNex.Tests links it): each harness's Program gives the names used here.
Public Class LoginTests

    ''' <summary>Shows the login dialog as the start does and types the user with each password in turn.</summary>
    Private Shared Sub LogIn(user As String, ParamArray passwords() As String)
        ' Each dequeued password is one login attempt; once the queue is empty the handler answers
        ' no more login dialogs.
        Dim tries As New Queue(Of String)(passwords)
        ' Set while an attempt is being typed, so the handler does not start a second attempt
        ' before the first has been made.
        Dim typing As Boolean
        Dim before = Ui.DialogHandler
        Ui.DialogHandler = Function(f As Form)
                               ' Returning False leaves any other form, or a login dialog met
                               ' while an attempt is pending or after the passwords run out,
                               ' unanswered here.
                               If f.Name <> "frmLoginForm" OrElse typing OrElse tries.Count = 0 Then Return False
                               typing = True
                               Dim pwd = tries.Dequeue()
                               ' BeginInvoke posts the typing to the form's message loop, so it
                               ' runs once the dialog is showing rather than inside the handler;
                               ' the test relies on a refused password leaving the dialog up for
                               ' the next attempt.
                               f.BeginInvoke(New MethodInvoker(Sub()
                                                                   Field(Of Control)(f, "txtUserName").Text = user
                                                                   Field(Of Control)(f, "txtPassword").Text = pwd
                                                                   Field(Of Button)(f, "OK").PerformClick()
                                                                   typing = False
                                                               End Sub))
                               Return True
                           End Function
        Try
            ' The flag is reset so that the success read afterwards comes from this login alone.
            SetGlobal("blnLoginSuccess", False)
            Ui.Run(Sub() DefaultForm("frmLoginForm").ShowDialog(), 60)
        Finally
            Ui.DialogHandler = before
            ' Closed in Finally so that no login dialog stays open for later tests.
            Ui.Run(Sub() DefaultForm("frmLoginForm").Close())
        End Try
    End Sub

    <Fact>
    Public Sub WithPasswordSecurityOn_AUserMadeInUserManagementLogsIn_AndAWrongPasswordIsRefused()
        Program.Start()
        ' Ticks mod 100000 gives a suffix of at most five digits, so one run is unlikely to meet a
        ' user left by an earlier one; the Finally block deletes the user.
        Dim user = "clerk" & (DateTime.Now.Ticks Mod 100000).ToString()
        ' Kept so the Finally block can put back the access level that the logins here change.
        Dim level = GlobalValue("strAccessLevel")
        ' Password security on, as TDS Options saves it: the main window offers User Management.
        SetGlobal("blnEnablePasswordSecurity", True)
        Try
            LogIn("Admin", "admin")
            Assert.Equal("Admin", CStr(GlobalValue("strAccessLevel")))
            Ui.Run(Sub()
                       Dim item = Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "UserManagementToolStripMenuItem")
                       ' Made visible before the click and hidden again in Finally, so the main
                       ' window's menu is left as it was found.
                       item.Visible = True
                       item.PerformClick()
                       Dim users = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Name = "frmUserManagement")
                       ' The sheet is declared Object, so its members are bound at run time;
                       ' NonEmptyRowCount is taken as the first free row, and the sheet gets one
                       ' more row if it has no row to spare.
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
            ' The password must be stored exactly as it was typed.
            Assert.Equal("clerk#1", CStr(Sql("Select UserPassword From TDS_UserManagement Where UserName='" & user & "'")))

            Ui.Messages.Clear()
            LogIn(user, "wrong", "clerk#1")
            ' Exactly one message: only the wrong password is refused, and the right one logs in
            ' without a message.
            Assert.Single(Ui.Messages)
            Assert.StartsWith("User Credential Mismatch", Ui.Messages(0))
            Assert.True(CBool(GlobalValue("blnLoginSuccess")))
            Assert.Equal(user, CStr(GlobalValue("strAppLoginUserName")))

            ' Its level has no Application Setting permission: the settings are refused.
            Ui.Messages.Clear()
            Ui.Run(Sub()
                       Dim list = DefaultForm("frmAssesseeIndex")
                       ' picSetting_Click is not public, so it is invoked through reflection with
                       ' the list as sender.
                       list.GetType().GetMethod("picSetting_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {list, EventArgs.Empty})
                   End Sub)
            Assert.Equal({"You don't have permission for Application/Database Setting. Contact your Admin User of e-TDS Software"}, Ui.Messages)
        Finally
            ' Restores the saved level and switches password security off, so later tests start
            ' without a login.
            SetGlobal("strAccessLevel", level)
            SetGlobal("blnEnablePasswordSecurity", False)
            Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "UserManagementToolStripMenuItem").Visible = False)
            Sql("Delete From TDS_UserManagement Where UserName='" & user & "'")
        End Try
    End Sub

    ' The Admin saves the permissions of the Admin level; when User Management is opened again,
    ' Admin is offered once, in the level list and in the users' level drop-down.
    <Fact>
    Public Sub AdminLevelPermissionsSaved_AdminIsListedOnceAmongTheLevels()
        Program.Start()
        ' Takes the last open frmUserManagement, since each menu click may open a new one; item is
        ' fetched again on each call.
        Dim usersForm = Function() Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Name = "frmUserManagement")
        Dim item = Function() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "UserManagementToolStripMenuItem")
        ' User Management makes its level table when it opens.
        Ui.Run(Sub()
                   item().Visible = True
                   item().PerformClick()
                   usersForm().Close()
               End Sub)
        ' Read after the first opening has created the level table, so the Finally block deletes
        ' the Admin level only if this test added it.
        Dim adminSaved = CLng(Sql("Select Count(*) From TDS_UserLevel Where LevelName='Admin'")) > 0
        Try
            ' The Admin level is the one shown first: its permissions are saved as they stand.
            Ui.Run(Sub()
                       item().PerformClick()
                       ' The form is closed after the save and opened again, so the level list and
                       ' drop-down are filled again from what is now stored.
                       Field(Of Button)(usersForm(), "btnSaveLevel").PerformClick()
                       usersForm().Close()
                       item().PerformClick()
                   End Sub)
            Dim users = Ui.Run(Function() usersForm())
            ' Each list is read as strings, and Admin must appear exactly once in the level list
            ' and once in the drop-down of the level column.
            Dim levels = Ui.Run(Function() Field(Of ComboBox)(users, "cboLevel").Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray())
            Dim sheet As Object = Field(Of Object)(users, "sprUser_Sheet1")
            ' Column 3 is the level column the users are typed into; its cell type's Items are
            ' cast to a String array through the late-bound sheet.
            Dim dropDown = Ui.Run(Function() CType(sheet.Columns(3).CellType.Items, String()))
            Assert.Single(levels.Where(Function(l) l = "Admin"))
            Assert.Single(dropDown.Where(Function(l) l = "Admin"))
        Finally
            If Not adminSaved Then Sql("Delete From TDS_UserLevel Where LevelName='Admin'")
            Ui.Run(Sub()
                       ' ToList copies the matching forms first, because closing a form removes it
                       ' from OpenForms while the loop runs.
                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Name = "frmUserManagement").ToList()
                           f.Close()
                       Next
                       item().Visible = False
                   End Sub)
        End Try
    End Sub

    ' A user changes its password in the login dialog (Change Password, old and new password):
    ' the new one is stored.
    <Fact>
    Public Sub AUserChangesItsPasswordAtTheLogin_TheNewOneIsStored()
        Program.Start()
        ' Same kind of suffix as for the clerk above, so the user does not clash with an earlier
        ' run; the Finally block deletes it.
        Dim user = "typist" & (DateTime.Now.Ticks Mod 100000).ToString()
        Dim item = Function() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "UserManagementToolStripMenuItem")
        Dim before = Ui.DialogHandler
        Try
            Ui.Run(Sub()
                       item().Visible = True
                       item().PerformClick()
                       Dim users = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Name = "frmUserManagement")
                       Dim sheet As Object = Field(Of Object)(users, "sprUser_Sheet1")
                       Dim row As Integer = sheet.NonEmptyRowCount
                       If sheet.RowCount <= row Then sheet.RowCount = row + 1
                       sheet.Cells(row, 1).Text = user
                       sheet.Cells(row, 2).Text = "first"
                       sheet.Cells(row, 3).Text = "Clerk"
                       sheet.Cells(row, 5).Text = "No"
                       Field(Of Button)(users, "btnSaveUserDetails").PerformClick()
                       users.Close()
                   End Sub)
            Ui.Messages.Clear()
            ' Lets the handler act on the first login dialog only.
            Dim typed As Boolean
            Ui.DialogHandler = Function(f As Form)
                                   If f.Name <> "frmLoginForm" OrElse typed Then Return False
                                   typed = True
                                   ' In one posted call the user name is typed, Change Password is
                                   ' pressed, the old and new passwords are entered and updated,
                                   ' and the dialog is closed so ShowDialog returns.
                                   f.BeginInvoke(New MethodInvoker(Sub()
                                                                       Field(Of Control)(f, "txtUserName").Text = user
                                                                       Field(Of Button)(f, "btnChangePassword").PerformClick()
                                                                       Field(Of Control)(f, "txtOldPassword").Text = "first"
                                                                       Field(Of Control)(f, "txtNewPassword").Text = "second"
                                                                       Field(Of Button)(f, "btnUpdatePassword").PerformClick()
                                                                       f.Close()
                                                                   End Sub))
                                   Return True
                               End Function
            Ui.Run(Sub() DefaultForm("frmLoginForm").ShowDialog(), 60)
            ' Only the update message is expected, so entering the old password raised no
            ' complaint.
            Assert.Equal({"Password updated successfully"}, Ui.Messages)
            Assert.Equal("second", CStr(Sql("Select UserPassword From TDS_UserManagement Where UserName='" & user & "'")))
        Finally
            ' The previous handler and the hidden menu item are restored, and the user is deleted
            ' even when an assertion fails.
            Ui.DialogHandler = before
            Ui.Run(Sub() item().Visible = False)
            Sql("Delete From TDS_UserManagement Where UserName='" & user & "'")
        End Try
    End Sub
End Class
