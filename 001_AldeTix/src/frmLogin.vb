' Collects an SMS gateway host name, user ID and password, then either saves them and opens
' frmSMS, asks the gateway for the account balance, or changes the gateway password. Settings move
' through shared variables (strSMSHostName, strSMSUserID, strSMSPassword and the remember flags),
' which are read on load and written on proceed, and are persisted to the TDS_SMSOption table. The
' login panel frLogin and the password panel frChangePasswrod share the form, and only one of them
' is visible at a time. Gateway calls are HTTP GET requests with query-string parameters, and the
' response body is read as plain text.
Imports System.Data.SqlClient
Imports System.Web 'Also required to use Web Namespace
Imports System.Net
Imports System.IO

Public Class frmLogin
    Private Sub frmLogin_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        ' Escape closes the form from either panel, the same as the first cancel button.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' Restyles the form from frmAssesseeIndex.btnImage, then prefills the fields from the shared
    ''' SMS settings.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo L1

        ' btnImage.BackgroundImage is the normal look for the form, the panels and every button,
        ' and btnImage.Image is the hover look used in the MouseHover handlers below.
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Me.pnlContent.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.pnlContent.BackgroundImageLayout = ImageLayout.Stretch
        Me.pnlMain.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.pnlMain.BackgroundImageLayout = ImageLayout.Stretch

        Me.btnCancel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnCancel1.BackgroundImageLayout = ImageLayout.Stretch
        Me.btnCancel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnCancel2.BackgroundImageLayout = ImageLayout.Stretch
        Me.btnChangePassword.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnChangePassword.BackgroundImageLayout = ImageLayout.Stretch
        Me.btnCheckBalance.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnCheckBalance.BackgroundImageLayout = ImageLayout.Stretch

        Me.btnProceed.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnProceed.BackgroundImageLayout = ImageLayout.Stretch
        Me.btnPurchaseOnline.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnPurchaseOnline.BackgroundImageLayout = ImageLayout.Stretch
        Me.btnSubmitPwdChange.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnSubmitPwdChange.BackgroundImageLayout = ImageLayout.Stretch

        ' When no host is stored yet, the default is written to both the text box and
        ' strSMSHostName, because the password change reads strSMSHostName rather than the text
        ' box.
        Me.txtHostName.Text = strSMSHostName
        If Me.txtHostName.Text = "" Then
            strSMSHostName = "WWW.BUSINESSSMS.CO.IN"
            Me.txtHostName.Text = "WWW.BUSINESSSMS.CO.IN"
        End If

        ' User ID and password are prefilled only when their remember flags are set, so a saved
        ' but unremembered value stays hidden.
        If blnRememberSMSUserID = True Then
            Me.txtUserID.Text = strSMSUserID
        End If
        If blnRememberSMSPassword = True Then
            Me.txtPassword.Text = strSMSPassword
        End If

L0:
        Exit Sub

' Any failure in styling or prefill is reported and the load stops at L0, so the form can open
' only partly styled or prefilled.
L1:
        MsgBox("Error at frmSMS : frmLogin_Load " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Opening the password panel needs a user ID because the change request sends it, and the
    ''' current password is copied over as the old password so the user need not type it again.
    ''' </summary>
    Private Sub btnChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePassword.Click
        If Me.txtUserID.Text = "" Then
            MsgBox("Please specify UserID", MsgBoxStyle.Information)
            Me.txtUserID.Focus()
            Exit Sub
        Else
            Me.frLogin.Visible = False
            Me.frChangePasswrod.Visible = True
            txtOldPassword.Text = Me.txtPassword.Text
            Exit Sub
        End If
    End Sub

    Private Sub btnCancel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the host is required here, so an empty user ID or password is saved and passed on as
    ''' is.
    ''' </summary>
    Private Sub btnProceed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProceed.Click
        Dim blnIsSMSFormLoaded As Boolean
        If Me.txtHostName.Text = "" Then
            MsgBox("Please provide sms website name on which you have account", MsgBoxStyle.Exclamation)
            Me.txtHostName.Focus()
            Exit Sub
        End If

        ' The shared variables are updated before saving and before frmSMS is shown, so frmSMS
        ' works with the values just entered.
        strSMSHostName = Me.txtHostName.Text
        strSMSUserID = Me.txtUserID.Text
        strSMSPassword = Me.txtPassword.Text

        Call SaveSMSOption()

        If blnIsSMSFormLoaded = True Then
            frmSMS.BringToFront()
        Else
            frmSMS.Show()
            frmSMS.BringToFront()
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Keeps one settings row: it reads every row of TDS_SMSOption, edits the first or builds a new
    ''' one when the table is empty, then passes the table back through Connect. With several rows,
    ''' only the first is changed.
    ''' </summary>
    Private Sub SaveSMSOption()

        ' START ============================================

        On Error GoTo L1

        Dim Datarow As DataRow
        Dim strQuery As String
        Dim objSmsOption As New SqlCommand

        CheckDatabaseConnection()
        strQuery = "Select * From TDS_SMSOption"
        Dim dt As DataTable = Connect.GetTable(strQuery)

        If dt.Rows.Count = 0 Then
            Datarow = dt.NewRow
        Else
            Datarow = dt.Rows(0)
        End If

        Datarow("SMSHostName") = Me.txtHostName.Text
        Datarow("SMSUserID") = Me.txtUserID.Text
        ' The password is stored only when "remember password" is ticked, and an empty string is
        ' stored otherwise, so an old saved password is cleared.
        Datarow("SMSPassword") = IIf(Me.chkRememberPwd.Checked = True, Me.txtPassword.Text, "")
        ' Check boxes are stored as 1 or 0.
        Datarow("RememberUserID") = Val(IIf(Me.chkRememberUserID.Checked = True, 1, 0))
        Datarow("RememberPassword") = Val(IIf(Me.chkRememberPwd.Checked = True, 1, 0))

        ' Only a new row is added, because dt.Rows(0) already belongs to the table and adding it a
        ' second time would raise an error.
        If dt.Rows.Count = 0 Then
            dt.Rows.Add(Datarow)
        End If
        Connect.UpdateDataSet(strQuery, dt)
        ' END ===========================================

L0:
        Exit Sub
' Errors are shown and handled here, so btnProceed still goes on to open frmSMS even when saving
' failed.
L1:
        MsgBox("Error at frmLogin : SaveSMSOption" & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    Private Sub btnSubmitPwdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmitPwdChange.Click
        On Error GoTo L1

        Dim strURLToSend As String
        Dim objUri As Uri
        Dim objWRequest As WebRequest
        Dim objWResponse As WebResponse
        Dim objStreamResponse As Stream
        Dim objReadResponse As StreamReader
        Dim strResponse As String

        ' Only the match is checked, so two empty new passwords are sent.
        If txtNewPassword1.Text <> txtNewPassword2.Text Then
            MsgBox("New Password and Confirm New Password must match", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Each value is URL-encoded so characters such as & or spaces do not split the query
        ' string; for example "a&b" is sent as "a%26b". The host comes from strSMSHostName, not
        ' from the text box.
        strURLToSend = "http://" & strSMSHostName & "/Client/ChangePassword.aspx?ID=" & _
                        System.Web.HttpUtility.UrlEncode(txtUserID.Text) & "&OldPwd=" & System.Web.HttpUtility.UrlEncode(txtOldPassword.Text) & "&NewPwd=" & System.Web.HttpUtility.UrlEncode(txtNewPassword1.Text)


        objUri = New Uri(strURLToSend)
        objWRequest = WebRequest.Create(objUri)
        objWResponse = objWRequest.GetResponse()
        objStreamResponse = objWResponse.GetResponseStream()
        objReadResponse = New StreamReader(objStreamResponse)

        strResponse = objReadResponse.ReadToEnd
        ' Responses are matched as exact strings, so any other text, including a small change in
        ' wording, falls through to "Request Failed".
        If strResponse = "Existing Password is incorrect. Please retry" Then
            MsgBox(strResponse, MsgBoxStyle.Information)
            Me.txtOldPassword.Focus()
            ' A wrong old password jumps past the panel switch, so the user stays on the change
            ' panel to retry.
            GoTo L0
        ElseIf strResponse = "Password Change Successful." Then
            MsgBox(strResponse, MsgBoxStyle.Information)
            ' After a successful change, the login password is cleared because the old value no
            ' longer works.
            Me.txtPassword.Text = ""
        Else
            MsgBox("Request Failed", MsgBoxStyle.Information)
        End If
        Me.frChangePasswrod.Visible = False
        Me.frLogin.Visible = True
' Cleanup is shared by the normal and error paths, and the reader or response may still be Nothing
' if the failure came before they were created. Resume Next keeps a failing Close from re-entering
' the handler.
L0:
        Me.Cursor = Cursors.Default
        On Error Resume Next
        If Not objReadResponse Is Nothing Then objReadResponse.Close()
        If Not objWResponse Is Nothing Then objWResponse.Close()
        Exit Sub
L1:
        ' The error handler reports the failure and then resumes at the cleanup above.
        MsgBox("Error at  frmLogin - btnSubmitPwdChange_Click" & Err.Description, MsgBoxStyle.OkOnly)
        Resume L0
    End Sub
    ''' <summary>
    ''' Asks the gateway for the account's SMS balance, using the host typed in the text box rather
    ''' than the saved one.
    ''' </summary>
    Private Sub btnCheckBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckBalance.Click
        On Error GoTo L1

        Dim strURLToSend As String
        Dim objUri As Uri
        Dim objWRequest As WebRequest
        Dim objWResponse As WebResponse
        Dim objStreamResponse As Stream
        Dim objReadResponse As StreamReader
        Dim strResponse As String


        If Me.txtUserID.Text = "" Then
            MsgBox("Please provide UserID and Password", MsgBoxStyle.Exclamation)
            Me.txtUserID.Focus()
            Exit Sub
        End If
        If Me.txtPassword.Text = "" Then
            MsgBox("Please provide UserID and Password", MsgBoxStyle.Exclamation)
            Me.txtPassword.Focus()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        strURLToSend = "http://" & Me.txtHostName.Text & "/sms.aspx?ID=" & _
                System.Web.HttpUtility.UrlEncode(txtUserID.Text) & "&Pwd=" & System.Web.HttpUtility.UrlEncode(txtPassword.Text)
        objUri = New Uri(strURLToSend)
        objWRequest = WebRequest.Create(objUri)
        objWResponse = objWRequest.GetResponse()
        objStreamResponse = objWResponse.GetResponseStream()
        objReadResponse = New StreamReader(objStreamResponse)

        strResponse = objReadResponse.ReadToEnd
        ' A numeric body is read as the balance; for example "250" shows "Your SMS Balance is :
        ' 250". Any other body is shown as the gateway's own message, and focus goes back to the
        ' password.
        If IsNumeric(strResponse) = False Then
            MsgBox(strResponse, MsgBoxStyle.Information)
            Me.txtPassword.Focus()
        Else
            MsgBox("Your SMS Balance is : " & strResponse, MsgBoxStyle.Information)
        End If

L0:
        Me.Cursor = Cursors.Default
        ' Same cleanup as in the password change: it closes whatever was opened and ignores errors
        ' while closing.
        On Error Resume Next
        If Not objReadResponse Is Nothing Then objReadResponse.Close()
        If Not objWResponse Is Nothing Then objWResponse.Close()
        Exit Sub
L1:
        MsgBox("Error at frmLogin - btnCheckBalance_Click :" & Err.Description, MsgBoxStyle.OkOnly)
        Resume L0
    End Sub
    ''' <summary>
    ''' Each text box selects its whole content on focus, so typing replaces the old value.
    ''' </summary>
    Private Sub txtNewPassword1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNewPassword1.GotFocus
        Me.txtNewPassword1.SelectAll()
    End Sub
    Private Sub txtNewPassword2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNewPassword2.GotFocus
        Me.txtNewPassword2.SelectAll()
    End Sub
    Private Sub txtOldPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOldPassword.GotFocus
        Me.txtOldPassword.SelectAll()
    End Sub
    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        Me.txtPassword.SelectAll()
    End Sub
    Private Sub txtUserID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserID.GotFocus
        Me.txtUserID.SelectAll()
    End Sub
    ''' <summary>
    ''' Opens the gateway's purchase page in the system's default browser.
    ''' </summary>
    Private Sub btnPurchaseOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchaseOnline.Click
        System.Diagnostics.Process.Start("http://businesssms.co.in/Client/PurchaseOnline.aspx")
    End Sub
    ''' <summary>
    ''' Returns to the login panel without clearing what was typed on the change panel.
    ''' </summary>
    Private Sub btnCancel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel2.Click
        Me.frChangePasswrod.Visible = False
        Me.frLogin.Visible = True
    End Sub

    ''' <summary>
    ''' Each button swaps to btnImage.Image while the mouse hovers over it and returns to
    ''' btnImage.BackgroundImage when the mouse leaves, the same pair that frmLogin_Load applies.
    ''' </summary>
    Private Sub btnCancel1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel1.MouseHover
        Me.btnCancel1.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCancel1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel1.MouseLeave
        Me.btnCancel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnCancel2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel2.MouseHover
        Me.btnCancel2.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCancel2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel2.MouseLeave
        Me.btnCancel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnChangePassword_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangePassword.MouseHover
        Me.btnChangePassword.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnChangePassword_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangePassword.MouseLeave
        Me.btnChangePassword.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnCheckBalance_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheckBalance.MouseHover
        Me.btnCheckBalance.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCheckBalance_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheckBalance.MouseLeave
        Me.btnCheckBalance.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnProceed_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProceed.MouseHover
        Me.btnProceed.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnProceed_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProceed.MouseLeave
        Me.btnProceed.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnPurchaseOnline_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPurchaseOnline.MouseHover
        Me.btnPurchaseOnline.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPurchaseOnline_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPurchaseOnline.MouseLeave
        Me.btnPurchaseOnline.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnSubmitPwdChange_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSubmitPwdChange.MouseHover
        Me.btnSubmitPwdChange.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSubmitPwdChange_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSubmitPwdChange.MouseLeave
        Me.btnSubmitPwdChange.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
End Class
