' Handles startup and shutdown of the MDI parent window. Load clears blnMDILoaded, and the first
' Activated shows frmAssesseeIndex as a child window, then sets the flag so later activations skip
' this. FormClosing ends the process at once for a CloudServer ServerType setting or when
' blnIsMySql is set. Otherwise it asks the user to confirm and may offer a backup.
' blnExitFromExitButton keeps these prompts from running twice.
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    Private Sub MDIParent1_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If blnMDILoaded = False Then
            frmAssesseeIndex.MdiParent = Me
            frmAssesseeIndex.Show()
            blnMDILoaded = True
        End If
    End Sub

    Private Sub MDIParent1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        If (dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'").Length > 0) Then
            Dim blnCloudServer As Boolean = False
            blnCloudServer = (dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'")(0).Item("KeyValue") = "CloudServer")
            If blnCloudServer Then
                On Error Resume Next
                End
            End If
        End If
        If blnIsMySql Then
            End
        End If
        ' Application.Exit raises FormClosing again, so when the flag is already set the close
        ' goes ahead without asking a second time.
        If (blnExitFromExitButton) Then
            Exit Sub
        End If
        blnExitFromExitButton = True
        If (MsgBox("Do you want to Close the TaxPro e-TDS Software", vbQuestion + vbYesNoCancel)) = vbYes Then
            If (blnAskForBackup) Then
                ' Non-admin users whose Backup permission is "No" skip the backup prompt and exit
                ' directly.
                If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
                    Dim strPermissionName As String = ""
                    If (strPermissionName = "") Then
                        strPermissionName = GetModulePermission("Backup")
                        If (strPermissionName = "No") Then
                            On Error Resume Next
                            AutoRunMailManager("Close")
                            Application.Exit()
                            Exit Sub
                        End If
                    End If
                End If
                If (MsgBox("Do you want to take the Backup of TaxPro e-TDS?", vbQuestion + vbYesNoCancel)) = vbYes Then
                    ' The database connection is closed before the external program is started
                    ' with the BackUpFromTDS argument.
                    cnTPTDS.Close()
                    Shell(Application.StartupPath & "\VelteLor.exe BackUpFromTDS", AppWinStyle.NormalFocus)
                    Application.Exit()
                    AutoRunMailManager("Close")
                    End
                End If

                ' Answering No or Cancel at the backup prompt falls through to CheckBackUpFile
                ' before exiting.
                CheckBackUpFile()
            End If
            On Error Resume Next
            AutoRunMailManager("Close")
            Application.Exit()
            End
        Else
            ' Answering No or Cancel records LastSeenDateTime and clears the flag so the next
            ' close asks again. It then cancels the close.
            AddUpdateApplicationSetting("LastSeenDateTime", DateTime.Now)
            blnExitFromExitButton = False
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub MDIParent1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        blnMDILoaded = False
    End Sub

End Class
