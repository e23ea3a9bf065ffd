' Code-behind for the main form's function-key labels, link icons, exit and backup buttons,
' live-update icon and blinking new-version label, plus the routine that copies the TDS_Option
' settings row into shared Boolean flags. LoadTDSOption sets flags such as blnAskForBackup and
' blnEnablePasswordSecurity, and the exit and backup handlers read them, so those handlers act on
' whatever LoadTDSOption last stored. Both the exit and backup paths split on blnIsMySql: the
' non-MySQL path closes cnTPTDS and starts an external utility, while the MySQL path calls
' BackUpMySqlDB. Several paths end the process with End, so nothing after that statement runs.
Imports System.Web
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Web.HttpUtility
Imports AldeTix.clsFileListingProperty
Imports AldeTix.clsXMLOperation
Imports AldeTix.clsExcelDataWithColumnDetail

Imports AldeTix.clsLogin
Imports System.ServiceModel
Imports AldeTix.clsCertificadoDigital
Imports System.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

#Region "Function Keys Clicks"
    ''' <summary>
    ''' F8, F9 and F11 each open a statement entry screen for quarter Q1 with the "Original"
    ''' statement type.
    ''' </summary>
    Private Sub lblF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF8.Click
        EnableSalaryTDSForm24Q("Q1", "Original")
    End Sub
    Private Sub lblF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF9.Click
        EnableTDSForm14026Q("Q1", "Original")
    End Sub
    
    Private Sub lblF10_Click(sender As Object, e As EventArgs) Handles lblF10.Click
        Dim objITD As New clsITD
        ' The TAN and the other-form password come from this form's text boxes, and the financial
        ' year is read from the label on the default instance of frmForm138_24Q.
        objITD.loginITD("Form141_26QB", txtTAN.Text, txtDeductorEfilingOtherFormPassword.Text, frmForm138_24Q.lblFY.Text, Nothing)
    End Sub
    
    Private Sub lblF11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF11.Click
        EnabledTCSForm143_27EQ("Q1", "Original")
    End Sub
    
    Private Sub lblF12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblF12.Click
        ' F12 runs the About icon's handler with the same sender and arguments.
        Call picAbout_Click(sender, e)
    End Sub
#End Region
#Region "Social Link Clicks"
    Private Sub picFaceBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picFaceBook.Click
        ' With On Error Resume Next, a failed Shell call does nothing and shows no message.
        On Error Resume Next
        Shell("explorer https://www.facebook.com/vendorpage", AppWinStyle.MaximizedFocus)
    End Sub
    Private Sub picGTalk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picGTalk.Click
        On Error Resume Next
        ' The browser path is hard-coded; if that executable is absent, Shell raises an error that
        ' the line above swallows.
        Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE   https://plus.google.com/100000000000000000000/posts?hl=en", AppWinStyle.MaximizedFocus)
    End Sub
#End Region
#Region "Quick Links Clicks"
    Private Sub lnkFVUChanges_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFVUChanges.LinkClicked
        On Error Resume Next
        Shell("explorer   https://products.vendor.example/Temp/New%20FVU%20Features.pdf", AppWinStyle.MaximizedFocus)
    End Sub
    Private Sub lnkNewVersionChanges_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewVersionChanges.LinkClicked
        On Error Resume Next
        Shell("explorer https://products.vendor.example/temp/TaxPro%20e-TDS%202015%20Updates.pdf", AppWinStyle.MaximizedFocus)
    End Sub
#End Region

#Region "Top Right Buttons Clicks"
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' From here on, any statement that raises an error is skipped and the method continues
        ' with the next statement.
        On Error Resume Next
        blnExitFromExitButton = True
        If blnAskForBackup = True Then
            ' Non-admin users without Backup permission end the program before the backup
            ' question is asked. Admins, or users when password security is off, always reach the
            ' prompt.
            If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
                Dim strPermission As String = ""
                ' Only the exact string "No" blocks the backup; any other returned value lets the
                ' prompt appear.
                strPermission = GetModulePermission("Backup")
                If strPermission = "No" Then
                    End
                End If
            End If
            ' The non-MySQL path asks about backup every time, with no cloud-server check.
            If blnIsMySql = False Then
                Select Case MsgBox("Do you want to take the Backup of TaxPro e-TDS?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
                    Case MsgBoxResult.Yes
                        ' The connection is closed before the utility is launched with the
                        ' BackUpFromTDS argument. Shell returns without waiting, so the utility
                        ' keeps running while this application exits.
                        cnTPTDS.Close()
                        Shell(Application.StartupPath & "\VelteLor.exe BackUpFromTDS", AppWinStyle.NormalFocus)
                        Application.Exit()
                    Case MsgBoxResult.No
                        Application.Exit()
                    Case MsgBoxResult.Cancel
                        blnExitFromExitButton = False
                        Exit Sub
                End Select
            Else
                Dim blnShowBackupMsg As Boolean = True
                ' An application setting with KeyName ServerType and KeyValue "CloudServer"
                ' suppresses the backup question. If that row is missing, the question is still
                ' asked.
                If dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'").Length > 0 Then
                    Dim blnCloudServer As Boolean = False
                    blnCloudServer = (dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'")(0).Item("KeyValue") = "CloudServer")
                    If blnCloudServer Then
                        blnShowBackupMsg = False
                    End If
                End If
                If blnShowBackupMsg = True Then
                    Select Case MsgBox("Do you want to take the Backup of TaxPro e-TDS?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
                        Case MsgBoxResult.Yes
                            ' Yes closes the MySQL connection, runs the backup in-process and then
                            ' ends. No ends the process without a backup.
                            cnTPTDSMySql.Close()
                            BackUpMySqlDB()
                            End
                        Case MsgBoxResult.No
                            End
                        Case MsgBoxResult.Cancel
                            blnExitFromExitButton = False
                            Exit Sub
                    End Select
                Else
                    ' On a cloud server only a close confirmation is shown. Answering No falls
                    ' through to the LastSeenDateTime update below.
                    If MsgBox("Do you want to close the Software?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        End
                    End If
                End If
            End If
        Else
            ' With blnAskForBackup off, which LoadTDSOption sets when AskBackup is stored as
            ' anything other than 1, only the close confirmation is shown.
            If MsgBox("Do you want to close the Software?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                End
            End If
        End If
        ' Application.Exit returns to this method, so this line runs on every path that neither
        ' ends nor cancels, and after the user declines to close.
        AddUpdateApplicationSetting("LastSeenDateTime", DateTime.Now)
    End Sub
    ''' <summary>
    ''' btnImage holds two pictures: its Image is shown while hovering, and its BackgroundImage
    ''' restores the normal look on leave.
    ''' </summary>
    Private Sub btnExit_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.MouseHover
        btnExit.BackgroundImage = btnImage.Image
    End Sub
    Private Sub btnExit_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.MouseLeave
        btnExit.BackgroundImage = btnImage.BackgroundImage
    End Sub
#End Region

    ''' <summary>
    ''' Only the first row of TDS_Option is read. Each flag is on when Val of the column gives
    ''' exactly 1. For example, a stored "1" gives 1 and turns the flag on, a stored 2 turns it off,
    ''' and DBNull falls to the IIf default.
    ''' </summary>
    Private Sub LoadTDSOption()
        Dim strSql = "Select * From TDS_Option"
        Dim dtTDSOption As DataTable = GetTable(strSql)
        If dtTDSOption.Rows.Count > 0 Then
            ' DBNull.ToString gives an empty string, so a null here reads as not 1 and the flag is
            ' False. The same holds for DoNotAutoUpdate below.
            If Val(dtTDSOption.Rows(0).Item("LoadAssesseeList").ToString) = 1 Then
                blnDonotLoadAssesseeList = True
            Else
                blnDonotLoadAssesseeList = False
            End If
            ' The meaning is inverted: a 1 in DoNotUseJarFile turns blnUseJarFile off.
            If Val(IIf(IsDBNull(dtTDSOption.Rows(0).Item("DoNotUseJarFile")) = True, 0, dtTDSOption.Rows(0).Item("DoNotUseJarFile"))) = 1 Then
                blnUseJarFile = False
            Else
                blnUseJarFile = True
            End If
            If Val(IIf(IsDBNull(dtTDSOption.Rows(0).Item("PrintFileNo")) = True, 0, dtTDSOption.Rows(0).Item("PrintFileNo"))) = 1 Then
                blnPrintFileNo = True
            Else
                blnPrintFileNo = False
            End If
            ' Unlike the other columns, a null AskBackup defaults to 1, so the exit button still
            ' asks about backup when the column was never set.
            If Val(IIf(IsDBNull(dtTDSOption.Rows(0).Item("AskBackup")) = True, 1, dtTDSOption.Rows(0).Item("AskBackup"))) = 1 Then
                blnAskForBackup = True
            Else
                blnAskForBackup = False
            End If
            If Val(IIf(IsDBNull(dtTDSOption.Rows(0).Item("ShowInIT")) = True, 0, dtTDSOption.Rows(0).Item("ShowInIT"))) = 1 Then
                blnShowNewAssesseeInTPIT = True
            Else
                blnShowNewAssesseeInTPIT = False
            End If
            If Val(IIf(IsDBNull(dtTDSOption.Rows(0).Item("ShowPrevFY")) = True, 0, dtTDSOption.Rows(0).Item("ShowPrevFY"))) = 1 Then
                blnAlwaysLoadPreviousFY = True
            Else
                blnAlwaysLoadPreviousFY = False
            End If
            If Val(IIf(IsDBNull(dtTDSOption.Rows(0).Item("RoundTDS")) = True, 0, dtTDSOption.Rows(0).Item("RoundTDS"))) = 1 Then
                blnRoundTDS = True
            Else
                blnRoundTDS = False
            End If
            ' Older tables may lack the PANVerification column, so its presence is checked before
            ' reading. A missing column is treated as off.
            If dtTDSOption.Columns.Contains("PANVerification") Then
                If Val(IIf(IsDBNull(dtTDSOption.Rows(0).Item("PANVerification")) = True, 0, dtTDSOption.Rows(0).Item("PANVerification"))) = 1 Then
                    blnAlwaysDoPANVerification = True
                Else
                    blnAlwaysDoPANVerification = False
                End If
            Else
                blnAlwaysDoPANVerification = False
            End If
            ' A null UseMobile1ForSMS counts as on, matching the default used when the table has
            ' no rows.
            If IsDBNull(dtTDSOption.Rows(0).Item("UseMobile1ForSMS")) = True Then
                blnUseMobile1ForSMS = True
            Else
                If Val(IIf(IsDBNull(dtTDSOption.Rows(0).Item("UseMobile1ForSMS")) = True, 0, dtTDSOption.Rows(0).Item("UseMobile1ForSMS"))) = 1 Then
                    blnUseMobile1ForSMS = True
                Else
                    blnUseMobile1ForSMS = False
                End If
            End If
            If Val(IIf(IsDBNull(dtTDSOption.Rows(0).Item("UseMobile2ForSMS")) = True, 0, dtTDSOption.Rows(0).Item("UseMobile2ForSMS"))) = 1 Then
                blnUseMobile2ForSMS = True
            Else
                blnUseMobile2ForSMS = False
            End If
            If Val(IIf(IsDBNull(dtTDSOption.Rows(0).Item("AlwaysLoadChallanWiseData")) = True, 0, dtTDSOption.Rows(0).Item("AlwaysLoadChallanWiseData"))) = 1 Then
                blnAlwaysLoadChallanWiseData = True
            Else
                blnAlwaysLoadChallanWiseData = False
            End If
            If Val(IIf(IsDBNull(dtTDSOption.Rows(0).Item("Form24QSalAddColumnNotApplicable")) = True, 0, dtTDSOption.Rows(0).Item("Form24QSalAddColumnNotApplicable"))) = 1 Then
                blnForm24QSalAddColumnNotApplicable = True
            Else
                blnForm24QSalAddColumnNotApplicable = False
            End If
            If Val(IIf(IsDBNull(dtTDSOption.Rows(0).Item("PasswordSecurity")) = True, 0, dtTDSOption.Rows(0).Item("PasswordSecurity"))) = 1 Then
                blnEnablePasswordSecurity = True
            Else
                blnEnablePasswordSecurity = False
            End If
            If Val(dtTDSOption.Rows(0).Item("DoNotAutoUpdate").ToString) = 1 Then
                blnUpdateSW = False
            Else
                blnUpdateSW = True
            End If
            If Val(IIf(IsDBNull(dtTDSOption.Rows(0).Item("DoNotConsiderInterestMonthInCaseOfLastDateOfMonth")) = True, 0, dtTDSOption.Rows(0).Item("DoNotConsiderInterestMonthInCaseOfLastDateOfMonth"))) = 1 Then
                blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True
            Else
                blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = False
            End If
            ' The shared folder path is only replaced when the column holds text, so an empty
            ' value keeps the path already in memory.
            If dtTDSOption.Rows(0).Item("SharedFolderPath").ToString <> "" Then
                strSharedFolderPath = dtTDSOption.Rows(0).Item("SharedFolderPath").ToString
            End If
        Else
            ' With no settings row, these defaults apply. blnDonotLoadAssesseeList, blnUpdateSW
            ' and strSharedFolderPath are not set here and keep their earlier values.
            blnUseJarFile = True
            blnPrintFileNo = False
            blnAskForBackup = True
            blnShowNewAssesseeInTPIT = False
            blnAlwaysLoadPreviousFY = False
            blnRoundTDS = False
            blnAlwaysDoPANVerification = False
            blnUseMobile1ForSMS = True
            blnUseMobile2ForSMS = False
            blnAlwaysLoadChallanWiseData = False
            blnEnablePasswordSecurity = False
            blnForm24QSalAddColumnNotApplicable = False
            blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = False
        End If
        dtTDSOption.Dispose()
    End Sub

    Private Sub lnlRenewalDetails_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        frmRenewalDetails.Show()
        frmRenewalDetails.BringToFront()
    End Sub


    Private Sub picLiveUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLiveUpdate.Click, picLiveUpdateMouseOver.Click
        ' The versions are compared only for inequality, so any difference between the local and
        ' online strings offers the download link.
        If strSWversion <> strOnlineVersion Then
            If MsgBox("Your Version in not updated, Do you want to download the Updated Version?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' On Error Resume Next takes effect only from this point, so only the Shell call
                ' below is covered.
                On Error Resume Next
                Shell("explorer " & strUpdateLink, AppWinStyle.MaximizedFocus)
            End If
        Else
            MsgBox("Your Software Version Updated. No further action required")
        End If
    End Sub


    ''' <summary>
    ''' The Backup permission check applies on both paths. The MySQL path then backs up directly.
    ''' </summary>
    Private Sub picAutoBAckup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAutoBAckup.Click, picAutoBackupMouseover.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strPermission As String = ""
            strPermission = GetModulePermission("Backup")
            If strPermission = "No" Then
                MsgBox("You don't have permission for Backup. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        ' The non-MySQL path asks the user to agree to close first; answering No returns before
        ' the connection is closed or the process ends.
        If blnIsMySql = False Then
            If MsgBox("You need to close TaxPro e-TDS Software before starting Backup & Restore Utility.Click Yes to close application Or No to run  backup at later time.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            Else
                cnTPTDS.Close()
            End If
            ' If the utility file is missing, nothing is launched, but the End below still closes
            ' the program.
            If File.Exists(Application.StartupPath & "\VelteLor.exe") = True Then
                Shell(Application.StartupPath & "\VelteLor.exe BackUp", AppWinStyle.NormalFocus)
            End If
        Else
            ' The MySQL backup runs in-process, and the program then ends just like the non-MySQL
            ' path.
            Call BackUpMySqlDB()
        End If
        End
    End Sub


    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Application.DoEvents()
        ' Each tick flips the label's visibility, which makes it blink at the timer interval;
        ' DoEvents lets pending window messages run first.
        lblNewVersion.Visible = Not (lblNewVersion.Visible)
    End Sub
    Private Sub picNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Timer2.Enabled = False
        lblNewVersion.Visible = False
        ' ShowDialog is modal, so the timer stays off and BringToFront only runs after the update
        ' dialog closes.
        frmUpdate.ShowDialog()
        frmUpdate.BringToFront()
    End Sub

    ''' <summary>
    ''' Opens a download page through Explorer; Shell errors are ignored.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        On Error Resume Next
        Shell("explorer http://www.microsoft.com/en-in/download/details.aspx?id=29062", AppWinStyle.MaximizedFocus)
    End Sub
End Class
