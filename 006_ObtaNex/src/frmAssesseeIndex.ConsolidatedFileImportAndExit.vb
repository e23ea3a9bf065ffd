' Provides the form's ways out of the program and its import of a deductor from a caret-delimited
' return file. LoadTDSOption copies the first TDS_Option row into shared Boolean flags, and the
' exit and backup handlers then read blnAskForBackup, blnEnablePasswordSecurity and blnIsMySql to
' choose their prompts. Backup takes one of two paths: for the Access database it closes cnTPTDS
' and shells out to VelteLor.exe, and for MySQL it closes cnTPTDSMySql and calls BackUpMySqlDB.
' The import scans the chosen file for its BH record, calls the form's own Add handler, fills the
' fields from that record and then calls Save.
Imports System.Data.Odbc
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Under On Error Resume Next, a failure such as a missing ServerType column or an already
        ' closed connection skips that statement, so the exit continues.
        On Error Resume Next
        ' This is set before any prompt and reset only on the two Cancel paths, so it stays True
        ' on every route that ends the program from here.
        blnExitFromExitButton = True

        ' With backup prompting off, only the Yes/No close confirmation further down is shown.
        If blnAskForBackup Then
            ' With password security on, a non-admin user without Backup permission ends the
            ' program here.
            If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
                Dim strData As String = ""
                strData = GetModulePermission("Backup")
                ' Only the exact text "No" ends the program here; any other permission value goes
                ' on to the backup prompt. End stops the process at once without raising form
                ' closing events.
                If strData = "No" Then
                    End
                End If
            End If
            If Not blnIsMySql Then


                ' This is the Access path. Yes closes cnTPTDS before starting the external
                ' utility; Shell returns at once, and the program then exits.
                Select Case MsgBox("Do you want to take the Backup of TaxPro e-TDS?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
                    Case MsgBoxResult.Yes
                        cnTPTDS.Close()
                        Shell(Application.StartupPath & "\VelteLor.exe BackUpFromTDS", AppWinStyle.NormalFocus)
                        Application.Exit()
                    Case MsgBoxResult.Cancel
                        ' Cancel keeps the program running, clears the flag and returns before
                        ' LastSeenDateTime is written.
                        blnExitFromExitButton = False
                        Exit Sub
                    Case Else
                        Application.Exit()
                End Select
            Else
                ' This is the MySQL path. It offers a backup unless the settings mark the server
                ' as a cloud server.
                Dim blnCanCloseApplication As Boolean = True
                ' If there is no ServerType row, the server is treated as non-cloud and the backup
                ' prompt appears.
                If dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'").Length > 0 Then
                    Dim blnCloudServer As Boolean = False
                    ' For example, a KeyValue of "CloudServer" gives True, while any other text,
                    ' such as "Local", gives False and keeps the backup prompt.
                    blnCloudServer = (dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'")(0).Item("KeyValue") = "CloudServer")
                    If blnCloudServer Then
                        blnCanCloseApplication = False
                    End If
                End If

                If blnCanCloseApplication Then
                    Select Case MsgBox("Do you want to take the Backup of TaxPro e-TDS?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
                        Case MsgBoxResult.Yes
                            cnTPTDSMySql.Close()
                            ' BackUpMySqlDB runs after the connection is closed, and End then
                            ' stops the process whatever the backup did.
                            BackUpMySqlDB()
                            End
                        Case MsgBoxResult.Cancel
                            blnExitFromExitButton = False
                            Exit Sub
                        Case Else
                            End
                    End Select
                Else
                    ' On a cloud server no backup is offered. Answering No leaves the program
                    ' running and moves on to the LastSeenDateTime update.
                    Select Case MsgBox("Do you want to close the Software?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                        Case MsgBoxResult.Yes
                            End
                    End Select
                End If
            End If
        Else
            ' Answering No keeps the program open and leads to the LastSeenDateTime update below.
            Select Case MsgBox("Do you want to close the Software?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                Case MsgBoxResult.Yes
                    End
            End Select

        End If

        ' Application.Exit returns to this method, so this line runs on every path that neither
        ' ends nor cancels, including after an exit was requested.
        AddUpdateApplicationSetting("LastSeenDateTime", Date.Now)

    End Sub
    ''' <summary>
    ''' btnImage holds both looks for the button: its Image is used while the pointer hovers and its
    ''' BackgroundImage is the normal state restored on leave.
    ''' </summary>
    Private Sub btnExit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.MouseHover
        btnExit.BackgroundImage = btnImage.Image
    End Sub
    Private Sub btnExit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.MouseLeave
        btnExit.BackgroundImage = btnImage.BackgroundImage
    End Sub

    Private Sub LoadTDSOption()
        ' Each 0/1 column of the first TDS_Option row is mapped to a flag. Val returns 0 for text
        ' that is not numeric, so only a numeric 1 counts as on.
        On Error GoTo err_Handler
        Dim strsql As String = "Select * From TDS_Option"
        Dim dttblTds_option As DataTable = GetTable(strsql)
        If dttblTds_option.Rows.Count > 0 Then
            ' ToString turns a NULL into "", which Val reads as 0. So NULL or 0 gives False, and 1
            ' sets blnDonotLoadAssesseeList to True.
            If Val(dttblTds_option.Rows(0).Item("LoadAssesseeList").ToString) = 1 Then
                blnDonotLoadAssesseeList = True
            Else
                blnDonotLoadAssesseeList = False
            End If
            ' The sense is inverted: 1 turns blnUseJarFile off, while NULL or 0 keeps it on.
            If Val(IIf(IsDBNull(dttblTds_option.Rows(0).Item("DoNotUseJarFile")), 0, dttblTds_option.Rows(0).Item("DoNotUseJarFile"))) = 1 Then
                blnUseJarFile = False
            Else
                blnUseJarFile = True
            End If
            If Val(IIf(IsDBNull(dttblTds_option.Rows(0).Item("PrintFileNo")), 0, dttblTds_option.Rows(0).Item("PrintFileNo"))) = 1 Then
                blnPrintFileNo = True
            Else
                blnPrintFileNo = False
            End If
            ' AskBackup is the one column here where NULL counts as 1, so the exit backup prompt
            ' stays on unless the column holds 0.
            If Val(IIf(IsDBNull(dttblTds_option.Rows(0).Item("AskBackup")), 1, dttblTds_option.Rows(0).Item("AskBackup"))) = 1 Then
                blnAskForBackup = True
            Else
                blnAskForBackup = False
            End If
            If Val(IIf(IsDBNull(dttblTds_option.Rows(0).Item("ShowInIT")), 0, dttblTds_option.Rows(0).Item("ShowInIT"))) = 1 Then
                blnShowNewAssesseeInTPIT = True
            Else
                blnShowNewAssesseeInTPIT = False
            End If
            If Val(IIf(IsDBNull(dttblTds_option.Rows(0).Item("ShowPrevFY")), 0, dttblTds_option.Rows(0).Item("ShowPrevFY"))) = 1 Then
                blnAlwaysLoadPreviousFY = True
            Else
                blnAlwaysLoadPreviousFY = False
            End If
            If Val(IIf(IsDBNull(dttblTds_option.Rows(0).Item("RoundTDS")), 0, dttblTds_option.Rows(0).Item("RoundTDS"))) = 1 Then
                blnRoundTDS = True
            Else
                blnRoundTDS = False
            End If
            ' Only PANVerification is checked for presence before it is read. A missing
            ' PANVerification column gives False, but any other missing column raises an error and
            ' jumps to err_Handler.
            If dttblTds_option.Columns.Contains("PANVerification") Then
                If Val(IIf(IsDBNull(dttblTds_option.Rows(0).Item("PANVerification")), 0, dttblTds_option.Rows(0).Item("PANVerification"))) = 1 Then
                    blnAlwaysDoPANVerification = True
                Else
                    blnAlwaysDoPANVerification = False
                End If
            Else
                blnAlwaysDoPANVerification = False
            End If

            ' A NULL in UseMobile1ForSMS turns SMS to mobile 1 on. Inside the Else branch the
            ' value is known not to be NULL, so the IIf fallback is never used there.
            If IsDBNull(dttblTds_option.Rows(0).Item("UseMobile1ForSMS")) Then
                blnUseMobile1ForSMS = True
            Else
                If Val(IIf(IsDBNull(dttblTds_option.Rows(0).Item("UseMobile1ForSMS")), 0, dttblTds_option.Rows(0).Item("UseMobile1ForSMS"))) = 1 Then
                    blnUseMobile1ForSMS = True
                Else
                    blnUseMobile1ForSMS = False
                End If
            End If

            If Val(IIf(IsDBNull(dttblTds_option.Rows(0).Item("UseMobile2ForSMS")), 0, dttblTds_option.Rows(0).Item("UseMobile2ForSMS"))) = 1 Then
                blnUseMobile2ForSMS = True
            Else
                blnUseMobile2ForSMS = False
            End If
            If Val(IIf(IsDBNull(dttblTds_option.Rows(0).Item("AlwaysLoadChallanWiseData")), 0, dttblTds_option.Rows(0).Item("AlwaysLoadChallanWiseData"))) = 1 Then
                blnAlwaysLoadChallanWiseData = True
            Else
                blnAlwaysLoadChallanWiseData = False
            End If
            If Val(IIf(IsDBNull(dttblTds_option.Rows(0).Item("Form24QSalAddColumnNotApplicable")), 0, dttblTds_option.Rows(0).Item("Form24QSalAddColumnNotApplicable"))) = 1 Then
                blnForm24QSalAddColumnNotApplicable = True
            Else
                blnForm24QSalAddColumnNotApplicable = False
            End If
            If Val(IIf(IsDBNull(dttblTds_option.Rows(0).Item("PasswordSecurity")), 0, dttblTds_option.Rows(0).Item("PasswordSecurity"))) = 1 Then
                blnEnablePasswordSecurity = True
            Else
                blnEnablePasswordSecurity = False
            End If
            ' DoNotAutoUpdate is read through ToString, like LoadAssesseeList. A 1 turns
            ' blnUpdateSW off, and NULL leaves automatic updating on.
            If Val(dttblTds_option.Rows(0).Item("DoNotAutoUpdate").ToString) = 1 Then
                blnUpdateSW = False
            Else
                blnUpdateSW = True
            End If
            If Val(IIf(IsDBNull(dttblTds_option.Rows(0).Item("DoNotConsiderInterestMonthInCaseOfLastDateOfMonth")), 0, dttblTds_option.Rows(0).Item("DoNotConsiderInterestMonthInCaseOfLastDateOfMonth"))) = 1 Then
                blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True
            Else
                blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = False
            End If
            ' An empty path leaves strSharedFolderPath at whatever value it already had.
            If dttblTds_option.Rows(0).Item("SharedFolderPath").ToString <> "" Then
                strSharedFolderPath = dttblTds_option.Rows(0).Item("SharedFolderPath").ToString
            End If
        Else
            ' With an empty table, the defaults match the NULL defaults above.
            ' blnDonotLoadAssesseeList, blnUpdateSW and strSharedFolderPath are not touched and
            ' keep their previous values.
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
        ' If an error occurs, this Dispose is skipped because the handler resumes at exit_Sub.
        dttblTds_option.Dispose()
exit_Sub:
        Exit Sub
err_Handler:
        ' Flags assigned before the failing column keep their new values, and the rest keep their
        ' old ones.
        MsgBox("Error at frmAssesseeIndex : LoadTDSOption" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exit_Sub
    End Sub

    Private Sub lnlRenewalDetails_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        frmRenewalDetailsNew.Show()
        frmRenewalDetailsNew.BringToFront()
    End Sub

    Private Sub picLiveUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLiveUpdate.Click, picLiveUpdateMouseOver.Click
        ' The versions are compared as exact strings, so any difference, in either direction, is
        ' reported as out of date.
        If Not (strSWversion = strOnlineVersion) Then
            Select Case MsgBox("Your Version in not updated, Do you want to download the Updated Version?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                Case MsgBoxResult.Yes
                    On Error Resume Next
                    ' Explorer is asked to open strUpdateLink, and a failed launch is ignored.
                    Call Shell("explorer " & strUpdateLink, AppWinStyle.MaximizedFocus)
            End Select
        Else
            MsgBox("Your Software Version Updated. No further action required", MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub picAutoBAckup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAutoBAckup.Click, picAutoBackupMouseover.Click
        ' This is the same permission test as on exit, but here "No" shows a message and returns
        ' instead of ending the program.
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strData As String = ""
            strData = GetModulePermission("Backup")
            If strData = "No" Then
                MsgBox("You don't have permission for Backup. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        If Not blnIsMySql Then
            ' Only the Access path asks for confirmation. The utility starts only if its exe
            ' exists, and in every branch that passes this point the program ends with End.
            Select Case MsgBox("You need to close TaxPro e-TDS Software before starting Backup & Restore Utility." & "" & "Click Yes to close application Or No to run  backup at later time.", MsgBoxStyle.Information + MsgBoxStyle.YesNo)
                Case MsgBoxResult.No
                    Exit Sub
            End Select
            cnTPTDS.Close()
            If File.Exists(Application.StartupPath & "\VelteLor.exe") Then
                Call Shell(Application.StartupPath & "\VelteLor.exe BackUp", AppWinStyle.NormalFocus)
            End If
        Else
            ' The MySQL backup runs in-process without a prompt, and the program then ends.
            BackUpMySqlDB()
        End If
        End
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Application.DoEvents()
        ' Each tick flips the label's visibility, so it blinks at the timer's interval until
        ' picNew_Click stops the timer.
        lblNewVersion.Visible = Not lblNewVersion.Visible
    End Sub

    Private Sub picNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The timer is stopped before the modal dialog so the label stays hidden. BringToFront
        ' runs only after ShowDialog returns.
        Timer2.Enabled = False
        lblNewVersion.Visible = False
        frmUpdate.ShowDialog()
        frmUpdate.BringToFront()
    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        ' The fixed download page opens through explorer, and any launch failure is ignored.
        Call Shell("explorer " & "http://www.microsoft.com/en-in/download/details.aspx?id=29062", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub picAddDeductorFromTextConsolidateFile_Click(sender As Object, e As EventArgs) Handles picAddDeductorFromTextConsolidateFile.Click
        On Error GoTo err_Handler
        ' This test needs the exact text "Yes", which is stricter than the Backup checks, where
        ' only "No" blocks.
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            If GetModulePermission("Add Assessee") <> "Yes" Then
                MsgBox("You don't have permission to Add Assessee. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        Dim logTempLoadFromTextConsolidateFile As Boolean = False
        Dim SpreadData As String
        Dim strFileName As String
        Dim fileLoadFromTextConsolidateFile As StreamReader
        ' Split below replaces this array, so ipbuf's real length is the field count of the line
        ' just read, not 101.
        Dim ipbuf(100) As String

        Dim dialog As New OpenFileDialog()
        dialog.Filter = "TDS Text Files (*.txt)| *.txt|TDS Consolidated Files (*.tds)| *.tds"
        dialog.FilterIndex = 1
        If dialog.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        strFileName = dialog.FileName
        If strFileName = "" Then
            Exit Sub
        End If
        fileLoadFromTextConsolidateFile = File.OpenText(strFileName)
        ' A .tds extension selects the consolidated layout, in which mobile, alternate phone,
        ' second email, AIN and GSTIN sit at different positions from the text layout.
        If LCase(Microsoft.VisualBasic.Right(dialog.FileName, 4)) = ".tds" Then
            logTempLoadFromTextConsolidateFile = True
        End If
        ' Each non-empty line is split on "^", and field 1 holds the record type. The first BH
        ' line ends the scan; a line with fewer than two fields raises an error and goes to
        ' err_Handler.
        While (fileLoadFromTextConsolidateFile.EndOfStream = False)
            Application.DoEvents()
            SpreadData = fileLoadFromTextConsolidateFile.ReadLine()
            If SpreadData <> "" Then
                ipbuf = Split(SpreadData, "^")
                Select Case Trim(ipbuf(1))
                    Case "BH"
                        ' Leaving the loop with GoTo keeps ipbuf holding the BH record and leaves
                        ' the reader open until exit_Sub.
                        GoTo BatchHead
                    Case "FH"
                        ' An FH record whose field 3 is "C" rejects the file, but only when that
                        ' FH line comes before the first BH line.
                        If ipbuf(3) = "C" Then
                            MsgBox("File selected is not a valid file. Only Original Return Text file or Consolidate File allowed.", MsgBoxStyle.Information)
                            fileLoadFromTextConsolidateFile.Close()
                            Exit Sub
                        End If
                    Case Else
                End Select
            End If
        End While
        ' If the file has no BH record, the reader is closed and nothing is added or reported.
        GoTo exit_Sub
BatchHead:
        ' The form's own Add handler runs before the fields are filled, and Save runs after them,
        ' so an import goes through the same add-and-save handlers as manual entry.
        Me.btnAdd_Click(sender, e)
        txtPrefix.Text = ""
        txtFatherName.Text = ""
        txtPRFatherName.Text = ""
        txtPAN.Text = ipbuf(14)
        txtTAN.Text = ipbuf(12)
        txtOfficeName.Text = ""
        txtFlat.Text = ipbuf(20)
        txtPremises.Text = ipbuf(21)
        txtRoad.Text = ipbuf(22)
        txtArea.Text = ipbuf(23)
        ' When the fourth PAN character is "P", the name is split on spaces. With a two-word name,
        ' strName(2) fails and that assignment is skipped; with four words, the last word is
        ' dropped. From here on, On Error Resume Next replaces err_Handler for the rest of the
        ' call.
        If Mid(ipbuf(14), 4, 1) = "P" Then
            On Error Resume Next
            Dim strName As Object = Split(ipbuf(18), " ")
            txtFName.Text = strName(0)
            txtMName.Text = strName(1)
            txtLName.Text = strName(2)
        Else
            txtFName.Text = ""
            txtMName.Text = ""
            txtLName.Text = ipbuf(18)
        End If
        txtFAXNo.Text = ""
        ' The mobile number comes from field 47 in the consolidated layout and field 42 in the
        ' text layout.
        If logTempLoadFromTextConsolidateFile Then
            txtMobile1.Text = ipbuf(47)
        Else

            txtMobile1.Text = ipbuf(42)
        End If

        txtSTD1.Text = ipbuf(28)
        txtEmail1.Text = ipbuf(27)
        txtCity.Text = ipbuf(24)
        txtDistrict.Text = ""
        ' DecodeState turns the state code field into the text placed in the combo box.
        cboState.Text = DecodeState(ipbuf(25))
        ' The PIN is copied only when it is exactly six characters long; otherwise mskPIN is left
        ' as it is.
        If ipbuf(26).Length = 6 Then
            mskPIN.Text = ipbuf(26)
        End If
        txtPhone1.Text = ipbuf(29)
        ' The status follows the deductor type code in field 31. K and M both give Private
        ' Company. For Q, the fourth PAN character picks Individual for "P" or HUF for "H", and
        ' any other character, like any unlisted code, leaves cboStatus unchanged.
        If ipbuf(31) = "A" Or ipbuf(31) = "S" Or ipbuf(31) = "D" Or ipbuf(31) = "E" Or ipbuf(31) = "G" Or ipbuf(31) = "H" Or ipbuf(31) = "L" Or ipbuf(31) = "N" Then
            cboStatus.Text = "Local Authority"
        ElseIf ipbuf(31) = "K" Then
            cboStatus.Text = "Private Company"
        ElseIf ipbuf(31) = "M" Then
            cboStatus.Text = "Private Company"
        ElseIf ipbuf(31) = "P" Then
            cboStatus.Text = "AOP"
        ElseIf ipbuf(31) = "T" Then
            cboStatus.Text = "AOP (Trusts)"
        ElseIf ipbuf(31) = "J" Then
            cboStatus.Text = "Artificial Juridical Person"
        ElseIf ipbuf(31) = "B" Then
            cboStatus.Text = "BOI"
        ElseIf ipbuf(31) = "Q" Then
            If Mid(ipbuf(14), 4, 1) = "P" Then
                cboStatus.Text = "Individual"
            ElseIf Mid(ipbuf(14), 4, 1) = "H" Then
                cboStatus.Text = "HUF"
            End If
        ElseIf ipbuf(31) = "F" Then
            cboStatus.Text = "Firm"
        End If
        cboResStatus.Text = "Resident"
        cboGender.SelectedIndex = -1
        txtFileNo.Text = ""
        txtRemark.Text = ""


        ' Fields 32 to 44 fill the responsible-person block: name, designation, address, state,
        ' PIN, email, STD code and phone.
        txtPRNAme.Text = ipbuf(32)
        txtPRDesignation.Text = ipbuf(33)
        txtPRFlat.Text = ipbuf(34)
        txtPRPremises.Text = ipbuf(35)
        txtPRRoad.Text = ipbuf(36)
        txtPRArea.Text = ipbuf(37)
        txtPRCity.Text = ipbuf(38)
        cboPRState.Text = DecodeState(ipbuf(39))
        txtPRStd.Text = ipbuf(43)
        txtPRPhone.Text = ipbuf(44)
        txtPRPIN.Text = ipbuf(40)
        txtPREmail1.Text = ipbuf(41)
        cboDeductorType.Text = DecodeDeductorType(ipbuf(31))

        txtPAOCode.Text = ipbuf(54)
        txtDDOCode.Text = ipbuf(55)
        ' DecodeMinistryName's result is used as a one-based position, so a result of 1 selects
        ' the first item and a result of 0 gives -1, which clears the selection.
        cboMinistryName.SelectedIndex = DecodeMinistryName(ipbuf(56)) - 1
        txtPAORegNo.Text = ipbuf(59)
        txtDDORegNo.Text = ipbuf(60)
        txtOtherName.Text = ipbuf(57)
        cboStateName.Text = DecodeState(ipbuf(53))
        txtCITAddress.Text = ""
        txtCITPincode.Text = ""
        txtCITCity.Text = ""

        ' TANRegNo comes from field 58 in both layouts, while alternate phone, second email, AIN
        ' and GSTIN are one position later in a .tds file. A short line makes these reads fail
        ' silently under Resume Next.
        If logTempLoadFromTextConsolidateFile Then
            On Error Resume Next
            txtPRMobileNo.Text = ipbuf(47)
            txtTANRegNo.Text = ipbuf(58)
            txtPREmail2.Text = ipbuf(67)
            txtPRAltPhone.Text = ipbuf(66)
            txtAIN.Text = ipbuf(68)
            txtGSTIN.Text = ipbuf(69)

        Else
            On Error Resume Next
            txtPRMobileNo.Text = ipbuf(42)
            txtTANRegNo.Text = ipbuf(58)
            txtPREmail2.Text = ipbuf(66)
            txtPRAltPhone.Text = ipbuf(65)
            txtAIN.Text = ipbuf(67)
            txtGSTIN.Text = ipbuf(68)

        End If
        ' Save's outcome is not checked here, so the button images are reset and "Added
        ' Successfully" appears whenever the Save handler returns.
        Me.btnSave_Click(sender, e)
        GoTo ResetButtons
ResetButtons:
        btnSave.BackgroundImage = btnImage.BackgroundImage
        btnAdd.BackgroundImage = btnImage.BackgroundImage
        btnModify.BackgroundImage = btnImage.BackgroundImage

        MsgBox("Added Successfully", MsgBoxStyle.OkOnly)

exit_Sub:
        ' exit_Sub is reached on success, when no BH record is found and after an error, so the
        ' reader is closed on each of those paths.
        If fileLoadFromTextConsolidateFile IsNot Nothing Then fileLoadFromTextConsolidateFile.Close()
        Exit Sub
err_Handler:
        ' This handler runs only while err_Handler is still the active handler. It calls the
        ' Cancel handler and then resumes at exit_Sub so the file is closed.
        MsgBox("Error at frmAssesseeIndex - AddDeductorFromTextConsolidateFile_Click : " & vbCrLf & Err.Description)
        btnCancel_Click(sender, e)
        Resume exit_Sub
    End Sub

End Class
