' Application setting and login, as the client list and the start reach them.
Public Class SettingsAndLoginTests
    <Fact>
    Public Sub SettingsOpenFromTheClientList_AndLoginTakesOnlyTheRightPassword()
        Program.Start()
        Dim settingsShown = Ui.Run(Function()
                                       Dim list = DefaultForm("frmAssesseeIndex")
                                       Invoke(list, "picSetting_Click", list, EventArgs.Empty)
                                       Return DefaultForm("frmApplicationSetting").Visible
                                   End Function)
        Assert.True(settingsShown, "messages: " & String.Join(" | ", Ui.Messages))

        Ui.Messages.Clear()
        Dim loggedIn = Ui.Run(Function()
                                  Dim login As Form = New ObtaNex.frmLoginForm
                                  Field(Of Control)(login, "txtUserName").Text = "Admin"
                                  Field(Of Control)(login, "txtPassword").Text = "wrong"
                                  Invoke(login, "OK_Click", login, EventArgs.Empty)
                                  Dim refused = Not CBool(GlobalValue("blnLoginSuccess"))
                                  Field(Of Control)(login, "txtPassword").Text = "admin"
                                  Invoke(login, "OK_Click", login, EventArgs.Empty)
                                  Return refused AndAlso CBool(GlobalValue("blnLoginSuccess"))
                              End Function, 60)
        Assert.True(loggedIn, "messages: " & String.Join(" | ", Ui.Messages))
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("User Credential Mismatch"))
    End Sub
End Class
