' Shows and saves the program-wide settings held in the single-row TDS_Option table. On load, the
' form reads that row into its checkboxes and into shared Boolean flags that other code reads. On
' save, it writes the checkboxes back by deleting every row and inserting one new row, then
' updates the same flags. Both paths trap errors with On Error, show a message naming the method
' and leave through the exit label. A separate handler replaces the driver executable beside the
' program and keeps the old copy so it can be restored if the download fails.
Imports System.IO

Public Class frmTDSOptions

    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub


    ''' <summary>
    ''' Styling is copied from frmAssesseeIndex so this form matches it. LoadTDSOption runs before
    ''' the access check below, so the check sees the password-security flag just read from the
    ''' database. When that flag is on, only the Admin access level may change the checkbox. When it
    ''' is off, the checkbox keeps its designed enabled state.
    ''' </summary>
    Private Sub frmTDSOptions_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.MdiParent = MDIParent1
        CheckDatabaseConnection()
        CheckTDSOptionTable()
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        LoadTDSOption()
        If blnEnablePasswordSecurity = True Then
            If strAccessLevel = "Admin" Then
                chkEnablePasswordSecurity.Enabled = True
            Else
                chkEnablePasswordSecurity.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies only the first row of TDS_Option into the checkboxes and their global flags. A column
    ''' counts as on only when Val of it equals 1, so 1 or "1" turns it on, while 0, 2 or text does
    ''' not. NULL gives the default in each IIf, which is off for most columns. With no row, the
    ''' Else branch sets defaults directly. An error part-way leaves the flags already set and skips
    ''' the rest.
    ''' </summary>
    Private Sub LoadTDSOption()
        On Error GoTo L1
        Dim Sql As String
        Dim Rst As DataTable
        Sql = "Select * From TDS_Option"
        Rst = GetTable(Sql)
        If Rst.Rows.Count > 0 Then
            ' ToString turns a NULL into an empty string, which Val reads as 0. A stored 1 here
            ' sets the flag named for not loading the list.
            If Val(Rst.Rows.Item(0)("LoadAssesseeList").ToString) = 1 Then
                blnDonotLoadAssesseeList = True
                ChkdonotLoadAssessee.Checked = True
            Else
                blnDonotLoadAssesseeList = False
                ChkdonotLoadAssessee.Checked = False
            End If

            ' The stored value is inverted for the global: 1 in DoNotUseJarFile checks the box and
            ' sets blnUseJarFile to False.
            If Val(IIf(IsDBNull(Rst.Rows.Item(0)("DoNotUseJarFile")), 0, Rst.Rows.Item(0)("DoNotUseJarFile"))) = 1 Then
                chkDoNotUseJarFile.Checked = True
                blnUseJarFile = False
            Else
                chkDoNotUseJarFile.Checked = False
                blnUseJarFile = True
            End If
            If Val(IIf(IsDBNull(Rst.Rows.Item(0)("PrintFileNo")), 0, Rst.Rows.Item(0)("PrintFileNo"))) = 1 Then
                chkPrintFileNo.Checked = True
                blnPrintFileNo = True
            Else
                chkPrintFileNo.Checked = False
                blnPrintFileNo = False
            End If
            ' Unlike most columns, a NULL AskBackup counts as 1, so backup prompting is on unless
            ' a non-1 value is stored.
            If Val(IIf(IsDBNull(Rst.Rows.Item(0)("AskBackup")), 1, Rst.Rows.Item(0)("AskBackup"))) = 1 Then
                chkAskForBackup.Checked = True
                blnAskForBackup = True
            Else
                chkAskForBackup.Checked = False
                blnAskForBackup = False
            End If
            If Val(IIf(IsDBNull(Rst.Rows.Item(0)("ShowInIT")), 0, Rst.Rows.Item(0)("ShowInIT"))) = 1 Then
                chkShowNewAssesseeInGalreRenIT.Checked = True
                blnShowNewAssesseeInTPIT = True
            Else
                chkShowNewAssesseeInGalreRenIT.Checked = False
                blnShowNewAssesseeInTPIT = False
            End If
            If Val(IIf(IsDBNull(Rst.Rows.Item(0)("ShowPrevFY")), 0, Rst.Rows.Item(0)("ShowPrevFY"))) = 1 Then
                chkShowPreviousFYAtStartup.Checked = True
                blnAlwaysLoadPreviousFY = True
            Else
                chkShowPreviousFYAtStartup.Checked = False
                blnAlwaysLoadPreviousFY = False
            End If
            If Val(IIf(IsDBNull(Rst.Rows.Item(0)("RoundTDS")), 0, Rst.Rows.Item(0)("RoundTDS"))) = 1 Then
                chkAlwaysRoundTDSinTDSComputation.Checked = True
                blnRoundTDS = True
            Else
                chkAlwaysRoundTDSinTDSComputation.Checked = False
                blnRoundTDS = False
            End If
            ' Columns.Contains guards against a table without a PANVerification column. Reading a
            ' missing column would raise an error and jump to the handler, skipping every later
            ' setting.
            If Rst.Columns.Contains("PANVerification") Then
                If Val(IIf(IsDBNull(Rst.Rows.Item(0)("PANVerification")), 0, Rst.Rows.Item(0)("PANVerification"))) = 1 Then
                    blnAlwaysDoPANVerification = True
                    chkAlwaysDoPANVerification.Checked = True
                Else
                    blnAlwaysDoPANVerification = False
                    chkAlwaysDoPANVerification.Checked = False
                End If
            Else
                blnAlwaysDoPANVerification = False
                chkAlwaysDoPANVerification.Checked = False
            End If
            ' A NULL here turns mobile 1 on, matching the no-row default, while a stored non-1
            ' value turns it off.
            If IsDBNull(Rst.Rows.Item(0)("UseMobile1ForSMS")) Then
                chkUseMobile1ForSMS.Checked = True
                blnUseMobile1ForSMS = True
            Else
                If Val(IIf(IsDBNull(Rst.Rows.Item(0)("UseMobile1ForSMS")), 0, Rst.Rows.Item(0)("UseMobile1ForSMS"))) = 1 Then
                    chkUseMobile1ForSMS.Checked = True
                    blnUseMobile1ForSMS = True
                Else
                    chkUseMobile1ForSMS.Checked = False
                    blnUseMobile1ForSMS = False
                End If
            End If

            If Val(IIf(IsDBNull(Rst.Rows.Item(0)("UseMobile2ForSMS")), 0, Rst.Rows.Item(0)("UseMobile2ForSMS"))) = 1 Then
                chkUseMobile2ForSMS.Checked = True
                blnUseMobile2ForSMS = True
            Else
                chkUseMobile2ForSMS.Checked = False
                blnUseMobile2ForSMS = False
            End If
            If Val(IIf(IsDBNull(Rst.Rows.Item(0)("AlwaysLoadChallanWiseData")), 0, Rst.Rows.Item(0)("AlwaysLoadChallanWiseData"))) = 1 Then
                chkAlwaysLoadChallanWiseData.Checked = True
                blnAlwaysLoadChallanWiseData = True
            Else
                chkAlwaysLoadChallanWiseData.Checked = False
                blnAlwaysLoadChallanWiseData = False
            End If
            If Val(IIf(IsDBNull(Rst.Rows.Item(0)("Form24QSalAddColumnNotApplicable")), 0, Rst.Rows.Item(0)("Form24QSalAddColumnNotApplicable"))) = 1 Then
                chkForm24QSalAddColumnNotApplicable.Checked = True
                blnForm24QSalAddColumnNotApplicable = True
            Else
                chkForm24QSalAddColumnNotApplicable.Checked = False
                blnForm24QSalAddColumnNotApplicable = False
            End If
            If Val(IIf(IsDBNull(Rst.Rows.Item(0)("PasswordSecurity")), 0, Rst.Rows.Item(0)("PasswordSecurity"))) = 1 Then
                chkEnablePasswordSecurity.Checked = True
                blnEnablePasswordSecurity = True
            Else
                chkEnablePasswordSecurity.Checked = False
                blnEnablePasswordSecurity = False
            End If

            ' Only the checkbox is set from DoNotAutoUpdate; no global flag follows it in this
            ' form.
            If Val(Rst.Rows.Item(0)("DoNotAutoUpdate").ToString) = 1 Then
                chkAutoUpdate.Checked = True
            Else
                chkAutoUpdate.Checked = False
            End If
            If Val(IIf(IsDBNull(Rst.Rows.Item(0)("DoNotConsiderInterestMonthInCaseOfLastDateOfMonth")), 0, Rst.Rows.Item(0)("DoNotConsiderInterestMonthInCaseOfLastDateOfMonth"))) = 1 Then
                chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.Checked = True
                blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True
            Else
                chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.Checked = False
                blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = False
            End If

        Else
            ' With no row yet, these defaults match what NULL columns give above, such as asking
            ' for backup and using mobile 1.
            chkDoNotUseJarFile.Checked = False
            blnUseJarFile = True
            chkPrintFileNo.Checked = False
            blnPrintFileNo = False
            chkAskForBackup.Checked = True
            blnAskForBackup = True
            chkShowNewAssesseeInGalreRenIT.Checked = False
            blnShowNewAssesseeInTPIT = False
            chkShowPreviousFYAtStartup.Checked = False
            blnAlwaysLoadPreviousFY = False
            chkAlwaysRoundTDSinTDSComputation.Checked = False
            chkForm24QSalAddColumnNotApplicable.Checked = False
            blnRoundTDS = False
            blnAlwaysDoPANVerification = False
            chkAlwaysDoPANVerification.Checked = False
            chkUseMobile1ForSMS.Checked = True
            blnUseMobile1ForSMS = True
            chkUseMobile2ForSMS.Checked = False
            blnUseMobile2ForSMS = False
            blnAlwaysLoadChallanWiseData = False
            blnEnablePasswordSecurity = False
            blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = False
        End If
L0:
        Exit Sub
' Any runtime error lands here; Resume L0 clears the error and leaves the Sub.
L1:
        MsgBox("Error at frmTDSOptions : LoadTDSOption" & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub

    ''' <summary>
    ''' Saves by rebuilding the table's only row. The Select supplies the column schema, a new
    ''' detached row is filled from every checkbox, all stored rows are deleted and the new row is
    ''' inserted through UpdateDataSet. The global flags change only after the success message, so
    ''' an error reaches the handler and they keep their old values. If the insert fails after the
    ''' delete, the table is left empty and the next load takes the no-row defaults.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        On Error GoTo L1
        Dim Sql As String
        Dim tmpTable As New DataTable
        Dim tmpRow As DataRow
        Sql = "Select * From TDS_Option"
        tmpTable = GetTable(Sql)
        tmpRow = tmpTable.NewRow()
        ' Each checkbox maps to 1 or 0; IIf returns an Object, and Val turns it into a Double.
        tmpRow.Item("LoadAssesseeList") = Val(IIf(ChkdonotLoadAssessee.Checked = True, 1, 0))
        tmpRow.Item("DoNotUseJarFile") = Val(IIf(chkDoNotUseJarFile.Checked = True, 1, 0))
        tmpRow.Item("PrintFileNo") = Val(IIf(chkPrintFileNo.Checked = True, 1, 0))
        tmpRow.Item("AskBackup") = Val(IIf(chkAskForBackup.Checked = True, 1, 0))
        tmpRow.Item("ShowInIT") = Val(IIf(chkShowNewAssesseeInGalreRenIT.Checked = True, 1, 0))
        tmpRow.Item("ShowPrevFY") = Val(IIf(chkShowPreviousFYAtStartup.Checked = True, 1, 0))
        tmpRow.Item("RoundTDS") = Val(IIf(chkAlwaysRoundTDSinTDSComputation.Checked = True, 1, 0))
        tmpRow.Item("PANVerification") = Val(IIf(chkAlwaysDoPANVerification.Checked = True, 1, 0))
        tmpRow.Item("UseMobile1ForSMS") = Val(IIf(chkUseMobile1ForSMS.Checked = True, 1, 0))
        tmpRow.Item("UseMobile2ForSMS") = Val(IIf(chkUseMobile2ForSMS.Checked = True, 1, 0))
        tmpRow.Item("AlwaysLoadChallanWiseData") = Val(IIf(chkAlwaysLoadChallanWiseData.Checked = True, 1, 0))
        tmpRow.Item("Form24QSalAddColumnNotApplicable") = Val(IIf(chkForm24QSalAddColumnNotApplicable.Checked = True, 1, 0))
        tmpRow.Item("PasswordSecurity") = Val(IIf(chkEnablePasswordSecurity.Checked = True, 1, 0))
        tmpRow.Item("DoNotConsiderInterestMonthInCaseOfLastDateOfMonth") = Val(IIf(chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.Checked = True, 1, 0))
        ' SharedFolderPath has no control on this form. The current global value is written back
        ' so the delete below does not lose it.
        tmpRow.Item("SharedFolderPath") = strSharedFolderPath
        tmpRow.Item("DoNotAutoUpdate") = IIf(chkAutoUpdate.Checked = True, 1, 0)
        Sql = "Delete From TDS_Option"
        RunSql(Sql)
        Sql = "Select * From TDS_Option"
        ' Clearing the rows read by the Select leaves the new row as the only one in the table
        ' passed to UpdateDataSet. The row is added after the Clear, because adding it first would
        ' remove it too.
        tmpTable.Rows.Clear()
        tmpTable.Rows.Add(tmpRow)
        UpdateDataSet(Sql, tmpTable)
        MsgBox("Saved Successfully", vbInformation)
        ' As on load, this global is the inverse of its checkbox.
        If chkDoNotUseJarFile.Checked Then
            blnUseJarFile = False
        Else
            blnUseJarFile = True
        End If
        If chkPrintFileNo.Checked Then
            blnPrintFileNo = True
        Else
            blnPrintFileNo = False
        End If
        If chkAskForBackup.Checked Then
            blnAskForBackup = True
        Else
            blnAskForBackup = False
        End If
        If chkShowNewAssesseeInGalreRenIT.Checked Then
            blnShowNewAssesseeInTPIT = True
        Else
            blnShowNewAssesseeInTPIT = False
        End If

        If chkShowPreviousFYAtStartup.Checked Then
            blnAlwaysLoadPreviousFY = True
        Else
            blnAlwaysLoadPreviousFY = False
        End If

        If chkAlwaysRoundTDSinTDSComputation.Checked Then
            blnRoundTDS = True
        Else
            blnRoundTDS = False
        End If

        If chkAlwaysDoPANVerification.Checked Then
            blnAlwaysDoPANVerification = True
        Else
            blnAlwaysDoPANVerification = False
        End If

        If chkUseMobile1ForSMS.Checked Then
            blnUseMobile1ForSMS = True
        Else
            blnUseMobile1ForSMS = False
        End If

        If chkUseMobile2ForSMS.Checked Then
            blnUseMobile2ForSMS = True
        Else
            blnUseMobile2ForSMS = False
        End If

        If chkAlwaysLoadChallanWiseData.Checked Then
            blnAlwaysLoadChallanWiseData = True
        Else
            blnAlwaysLoadChallanWiseData = False
        End If

        If chkForm24QSalAddColumnNotApplicable.Checked Then
            blnForm24QSalAddColumnNotApplicable = True
        Else
            blnForm24QSalAddColumnNotApplicable = False
        End If

        If chkEnablePasswordSecurity.Checked Then
            blnEnablePasswordSecurity = True
        Else
            blnEnablePasswordSecurity = False
        End If
        If chkDoNotConsiderInterestMonthInCaseOfLastDateOfMonth.Checked = True Then
            blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True
        Else
            blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = False
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmTDSOptions : btnSave_Click" & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub chkDoNotUseJarFile_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDoNotUseJarFile.CheckedChanged

    End Sub

    Private Sub chkPrintFileNo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPrintFileNo.CheckedChanged

    End Sub

    ''' <summary>
    ''' This also fires when LoadTDSOption changes Checked, so the note matches the stored setting
    ''' once the form opens.
    ''' </summary>
    Private Sub chkEnablePasswordSecurity_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEnablePasswordSecurity.CheckedChanged
        If chkEnablePasswordSecurity.Checked Then
            lblNote.Visible = True
        Else
            lblNote.Visible = False
        End If
    End Sub

    Private Sub btnOpenUserManagement_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenUserManagement.Click
        ' Runs the MDI parent's own menu handler, so user management opens the same way as it does
        ' from the menu.
        MDIParent1.UserManagementToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Replaces the driver executable in the program's folder with a downloaded copy. The wait
    ''' cursor is reset before the message on both paths so it is not left showing. After success,
    ''' the old copy stays under the Old name, and the next run deletes it first so the rename does
    ''' not collide.
    ''' </summary>
    Private Sub lblChromeDriver_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim client As System.Net.WebClient
        Me.Cursor = Cursors.WaitCursor
        ' An existing driver is kept aside as chromedriverOld.exe and put back if the download fails.
        Dim blnHadDriver As Boolean = File.Exists(Application.StartupPath & "\chromedriver.exe")
        If blnHadDriver Then
            If File.Exists(Application.StartupPath & "\chromedriverOld.exe") Then
                File.Delete(Application.StartupPath & "\chromedriverOld.exe")
            End If

            ' RenameFile takes only the new file name, not a path, so the file stays in the same
            ' folder.
            My.Computer.FileSystem.RenameFile(Application.StartupPath & "\chromedriver.exe", "chromedriverOld.exe")
        End If
        client = New System.Net.WebClient
        Try
            client.DownloadFile("http://downloads.example/Temp/chromedriver.exe", Application.StartupPath & "\chromedriver.exe")
        Catch ex As Exception
            ' A failed download can leave a partial file. It is removed before the old copy is
            ' renamed back, because that rename would fail while a file of the target name exists.
            If File.Exists(Application.StartupPath & "\chromedriver.exe") Then File.Delete(Application.StartupPath & "\chromedriver.exe")
            If blnHadDriver Then My.Computer.FileSystem.RenameFile(Application.StartupPath & "\chromedriverOld.exe", "chromedriver.exe")
            Me.Cursor = Cursors.Default
            ShowMessage("Chrome Driver Update Failed." & vbCrLf & ex.Message)
            Exit Sub
        Finally
            ' Finally disposes the client on success and on the failure path, since Exit Sub
            ' inside Catch still runs it.
            client.Dispose()
        End Try
        Me.Cursor = Cursors.Default
        ShowMessage("Chrome Driver Update Successfully.")
    End Sub

End Class
