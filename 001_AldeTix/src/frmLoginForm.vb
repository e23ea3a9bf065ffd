''' <summary>
''' Checks a typed user name and password against the TDS_UserManagement table and reports the
''' outcome through shared variables declared outside this class: login name, access level, delete
''' permission with its deletion password, and the success and exit flags. OK_Click reads the user's
''' row with GetTable and closes the form on a match. The change-password panel only opens once a
''' user name is typed. Its update button reads the stored password with Getsqlvalue and writes the
''' new one with RunSql. Cancel sets both flags and ends the whole application.
''' </summary>
Public Class frmLoginForm

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        On Error GoTo L1

        ' Cleared first so a failed attempt keeps no delete right from an earlier login.
        blnDeletePermission = False

        ' Doubling single quotes keeps a typed name such as O'Neil inside the SQL string literal.
        Dim strSql As String = "Select * From TDS_UserManagement Where UserName = '" & Replace(txtUserName.Text, "'", "''") & "'"
        Dim dtUserCredential As DataTable = GetTable(strSql)
        If dtUserCredential.Rows.Count > 0 Then
            ' Only the first returned row is checked, with an exact, case-sensitive string
            ' comparison.
            If txtPassword.Text = dtUserCredential.Rows(0).Item("UserPassword").ToString Then
                strAppLoginUserName = dtUserCredential.Rows(0).Item("UserName").ToString
                strAccessLevel = dtUserCredential.Rows(0).Item("UserLevel").ToString
                ' Only the exact text Yes grants deletion, so any other value, including an empty
                ' one, denies it.
                If dtUserCredential.Rows(0).Item("AssesseeDeletion").ToString = "Yes" Then
                    blnDeletePermission = True
                    strDeletePassword = dtUserCredential.Rows(0).Item("DeletionPassword").ToString
                Else
                    blnDeletePermission = False
                End If
                blnLoginSuccess = True

                Me.Close()
            Else
                MsgBox("User Credential Mismatch. Please try again" & vbNewLine & "1. Either User ID or Password is mismatch or" & vbNewLine & "2. User is not currently active", vbInformation)

                txtPassword.Focus()
            End If
        Else
            ' When no row has this name, a fixed built-in name and password pair still logs in
            ' with Admin level, deletion allowed and an empty deletion password.
            If txtUserName.Text = "Admin" And txtPassword.Text = "admin" Then
                strAppLoginUserName = "Admin"
                strAccessLevel = "Admin"
                blnDeletePermission = True
                strDeletePassword = ""
                blnLoginSuccess = True

                Me.Close()
            Else
                MsgBox("User Credential Mismatch. Please try again" & vbNewLine & "1. Either User ID or Password is mismatch or" & vbNewLine & "2. User is not currently active", vbInformation)

                txtPassword.Focus()
            End If
        End If

L0:
        Exit Sub
' A runtime error shows its message and resumes at L0 to leave the sub, so any shared variables
' set before the error keep their values.
L1:
        MsgBox("Error at frmLogin - OK_Click : " & Err.Description)
        Resume L0
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ' Both flags are set before exiting, so code that checks them can tell a cancel from a
        ' real login.
        blnExitFromExitButton = True
        blnLoginSuccess = True
        Application.Exit()
    End Sub

    Private Sub btnCancelPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelPassword.Click
        grpUpdatePassword.Visible = False
        ' Hiding the panel also clears the success flag.
        blnLoginSuccess = False
    End Sub

    Private Sub btnChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePassword.Click

        ' The update is keyed on the typed user name, so the panel stays closed until one is
        ' entered.
        If txtUserName.Text = "" Then
            MsgBox("Please enter User ID First for which you want to change the password", vbInformation)
            txtUserName.Focus()
        Else
            grpUpdatePassword.Visible = True
            grpUpdatePassword.BringToFront()
        End If

    End Sub

    Private Sub btnUpdatePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdatePassword.Click

        On Error GoTo L1

        If txtNewPassword.Text <> "" Then
            Dim BF As String
            BF = "Select UserPassword From TDS_UserManagement Where UserName = '" & Replace(txtUserName.Text, "'", "''") & "'"
            Dim OldPwd As String = Getsqlvalue(BF, Nothing)

            ' An empty result counts as no such user, so a row whose stored password is empty also
            ' gets this message.
            If OldPwd = "" Then
                MsgBox("User ID does not exits or not  in Active Status", vbInformation)
                Exit Sub
            Else
                If OldPwd <> txtOldPassword.Text Then
                    MsgBox("Old Password does not match. Please try again", vbInformation)
                    txtOldPassword.Focus()
                    Exit Sub
                End If
            End If

            Dim strSqlUpdate As String
            strSqlUpdate = "Update TDS_UserManagement Set UserPassword='" & Replace(txtNewPassword.Text, "'", "''") & "' " & _
                           " Where UserName = '" & Replace(txtUserName.Text, "'", "''") & "'"
            ' Every row with this user name gets the new password, stored as the exact text typed.
            RunSql(strSqlUpdate)
            MsgBox("Password updated successfully", vbInformation)

            grpUpdatePassword.Visible = False
            txtPassword.Focus()

        Else
            MsgBox("New Password can not be blank", vbInformation)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at LoginForm1-btnUpdatePassword_Click : " & Err.Description)
        Resume L0
    End Sub

    Private Sub txtNewPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewPassword.Enter
        txtNewPassword.SelectAll()
    End Sub

    Private Sub txtOldPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOldPassword.Enter
        txtOldPassword.SelectAll()
    End Sub

    Private Sub txtPassword_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.Enter
        txtPassword.SelectAll()
    End Sub

    Private Sub frmLoginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
