' Acts as the MDI parent window: it opens the assessee index child once and controls how the
' application shuts down. Load clears blnMDILoaded, and the first Activated sets it after showing
' the child. FormClosing ends the process at once for a cloud server or MySql setup. Otherwise it
' asks the user to confirm, may offer a backup depending on permissions, and closes the mail
' manager. Flags and settings shared through GalreRen_TDS drive all of these choices.
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Data.SqlClient
Imports HtmlAgilityPack

Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    Private Sub MDIParent1_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Later activations, such as when focus returns to the window, skip this block, so the
        ' index child is attached and shown only once after Load.
        If Not blnMDILoaded Then
            frmAssesseeIndex.MdiParent = Me
            frmAssesseeIndex.Show()
            blnMDILoaded = True
        End If
    End Sub

    Private Sub MDIParent1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' On Error Resume Next means a missing setting table or row does not stop the close. A
        ' ServerType value of "CloudServer" ends the process with no prompt and no
        ' LastSeenDateTime update.
        If GalreRen_TDS.dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'").Length > 0 Then
            Dim blnCloudServer As Boolean = False
            blnCloudServer = (GalreRen_TDS.dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'")(0).Item("KeyValue") = "CloudServer")
            If blnCloudServer Then
                End
            End If
        End If
        If GalreRen_TDS.blnIsMySql = True Then
            End
        End If

        ' The flag is set before the prompt so a second close event does not ask again. Answering
        ' No clears the flag and cancels the close.
        If Not GalreRen_TDS.blnExitFromExitButton Then
            GalreRen_TDS.blnExitFromExitButton = True
            Dim msgResult As Integer

            msgResult = MsgBox("Do you want to Close the GalreRen e-TDS Software", vbQuestion + vbYesNo)
            If msgResult = vbYes Then
                If GalreRen_TDS.blnAskForBackup Then
                    ' A non-admin whose Backup permission is "No" exits without being asked about
                    ' a backup.
                    If GalreRen_TDS.blnEnablePasswordSecurity = True And Not GalreRen_TDS.strAccessLevel = "Admin" Then
                        Dim strPermission As String = ""
                        strPermission = GalreRen_TDS.GetModulePermission("Backup")
                        If strPermission = "No" Then
                            On Error Resume Next
                            GalreRen_TDS.AutoRunMailManager("Close")
                            Application.Exit()
                            End
                        End If

                    End If
                    If MsgBox("Do you want to take the Backup of GalreRen e-TDS?", vbQuestion + vbYesNo) = vbYes Then
                        ' The connection is closed before the external program starts with the
                        ' BackUpFromTDS argument, and then the process ends.
                        GalreRen_TDS.cnTPTDS.Close()
                        Shell(Application.StartupPath & "\VelteLor.exe BackUpFromTDS", AppWinStyle.NormalFocus)
                        Application.Exit()
                        GalreRen_TDS.AutoRunMailManager("Close")
                        End
                    Else
                        ' Declining the backup still runs CheckBackUpFile before the mail manager
                        ' is closed.
                        GalreRen_TDS.CheckBackUpFile()
                        GalreRen_TDS.AutoRunMailManager("Close")
                        Application.Exit()
                        End
                    End If
                Else
                    On Error Resume Next
                    GalreRen_TDS.AutoRunMailManager("Close")
                    Application.Exit()
                    End
                End If
            Else
                GalreRen_TDS.blnExitFromExitButton = False
                e.Cancel = True
            End If
        End If

        ' This runs only when no End was reached: either the exit flag was already set, or the
        ' user cancelled the close.
        GalreRen_TDS.AddUpdateApplicationSetting("LastSeenDateTime", Date.Now)

    End Sub

    Private Sub MDIParent1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing the flag lets the next Activated event show the index child.
        blnMDILoaded = False
    End Sub

    Public Sub Form24QToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If GalreRen_TDS.blnEnablePasswordSecurity = True And Not GalreRen_TDS.strAccessLevel = "Admin" Then
            Dim strPermission As String = ""
            strPermission = GalreRen_TDS.GetModulePermission("24Q")
        Else
        End If
    End Sub
End Class
