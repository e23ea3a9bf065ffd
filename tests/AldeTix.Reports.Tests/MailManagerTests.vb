' TDS mail manager (main menu): the register of mails the mail utility (ValviMex2016.exe) read,
' its settings, and Run Utility starting that utility.
Imports FarPoint.Win.Spread

Public Class MailManagerTests
    Private Shared Function Manager() As Form
        Menu("TDSMailManagerToolStripMenuItem8")
        ' Opens the mail manager from its menu item and returns the form by name.
        Return OpenForm("frmTDSMailManager")
    End Function

    <Fact>
    Public Sub RegisterShowsTheMailWithItsReturnDateAndSavesWhatIsTyped()
        Dim no = Deductor.Selected()
        Ui.Messages.Clear()
        Try
            Dim f = Manager()
            ' The whole register is emptied, not just this deductor's mails, so row 0 of the grid
            ' can only be the mail inserted below.
            Sql("Delete From TDS_TDSMailRegister")
            ' One 26Q return for Q1 of 2026-2027 with return date 31/07/2026; the register row is
            ' expected to show that date.
            Sql("Delete From TDS_ReturnDetails Where AssesseeNo=" & no)
            Sql("Insert Into TDS_ReturnDetails (AssesseeNo,FY,TDSForm,Quarter,ReceiptNo,ReturnStatus,ReturnDate,CorrectionType) Values (" & no & ",'2026-2027','Form 26Q','Q1','012345678901234','Original Return Filed','31/07/2026','')")
            ' As the mail utility records a mail with a Form 16A file for the deductor.
            Sql("Insert Into TDS_TDSMailRegister (AssesseeNo,ReceiptDate,Assessee_Name,TAN,MailType,MailSubject,FY,Quarter,FormType,Attachment,FileName) Values (" & no & ",'02/08/2026','RETURNS TESTER','" & Deductor.Tan & "','Form 16A','Form 16A for Q1','2026-2027','Q1','26Q','Yes','" & Deductor.Tan & "_Q1.zip')")
            Dim listed = Ui.Run(Function()
                                    Ctl(Of ComboBox)(f, "cboFY").Text = "2026-2027"
                                    Ctl(Of Button)(f, "btnRefreshRegister").PerformClick()
                                    Dim sheet = Field(Of SheetView)(f, "sprMailRegister_Sheet1")
                                    ' Columns 3, 7 and 8 of row 0 hold the TAN, the form type and
                                    ' the return date. The date 31/07/2026 was written only into
                                    ' TDS_ReturnDetails, so column 8 must come from the return
                                    ' saved for this mail.
                                    Dim row = {sheet.Cells(0, 3).Text, sheet.Cells(0, 7).Text, sheet.Cells(0, 8).Text}
                                    ' The action taken on it, and a mail typed in by hand below it.
                                    sheet.Cells(0, 12).Text = "Sent to client"
                                    ' Row 1 is a new mail typed by hand, with date, name, year and
                                    ' action, and saved together with the action typed on row 0.
                                    sheet.Cells(1, 1).Text = "05/08/2026"
                                    sheet.Cells(1, 2).Text = "RETURNS TESTER"
                                    sheet.Cells(1, 5).Text = "2026-2027"
                                    sheet.Cells(1, 12).Text = "Called back"
                                    Ctl(Of Button)(f, "btnSave").PerformClick()
                                    Return row
                                End Function)
            Assert.Equal({Deductor.Tan, "26Q", "31/07/2026"}, listed)
            Assert.True(Ui.Messages.Contains("Data Saved Successfully"), String.Join(" | ", Ui.Messages))
            ' Each saved row is found by its receipt date, because both rows belong to the same
            ' deductor.
            Assert.Equal("Sent to client", CStr(Sql("Select ActionTaken From TDS_TDSMailRegister Where ReceiptDate='02/08/2026'")))
            Assert.Equal("Called back", CStr(Sql("Select ActionTaken From TDS_TDSMailRegister Where ReceiptDate='05/08/2026'")))
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub

    <Fact>
    Public Sub SettingsNeedTheMailboxForPop3AndAreSavedAndRunUtilityStartsTheUtility()
        Deductor.Selected()
        BesideHost("ValviMex2016.exe")
        Ui.Messages.Clear()
        Dim utility As Integer = 0
        Try
            Dim f = Manager()
            Ui.Run(Sub()
                       Ctl(Of Button)(f, "btnUtilitySetting").PerformClick()
                       Ctl(Of RadioButton)(f, "radPopSetting").Checked = True
                       Ctl(Of TextBox)(f, "txtPopHost").Text = ""
                       ' POP3 is chosen and the host is left blank, so the save must be refused.
                       Ctl(Of Button)(f, "btnSaveSetting").PerformClick()
                   End Sub)
            ' The message is matched character for character, including its double space.
            Assert.Equal({"You have selected Pop3 Setting to check the mail. Pop3 Host can not  be blank"}, Ui.Messages)

            Ui.Messages.Clear()
            Ui.Run(Sub()
                       Ctl(Of TextBox)(f, "txtPopHost").Text = "127.0.0.1"
                       Ctl(Of TextBox)(f, "txtPortNo").Text = "993"
                       Ctl(Of TextBox)(f, "txtUserID").Text = "tds@example.com"
                       Ctl(Of TextBox)(f, "txtPasward").Text = "secret"
                       ' Only Run Utility is clicked here. The assertions below show that it saves
                       ' the settings, gives the save message and sets SettingFlag to 1 before
                       ' starting the utility.
                       Ctl(Of Button)(f, "btnRunUtility").PerformClick()
                   End Sub)
            Assert.Equal({"Data Saved Successfully"}, Ui.Messages)
            Assert.Equal("127.0.0.1", CStr(Sql("Select Pop3Host From TDS_TDSMailManager")))
            Assert.Equal(1L, CLng(Sql("Select SettingFlag From TDS_TDSMailManager")))

            ' The utility runs as a process of its own, started from beside the program.
            Dim until = DateTime.Now.AddSeconds(10)
            ' Polls for up to 10 seconds and sleeps 20 ms between scans, until a process whose
            ' command line names the utility appears.
            While utility = 0 AndAlso DateTime.Now < until
                ' Each numeric folder under /proc is a process id, and its cmdline file holds that
                ' process's command line.
                For Each d In Directory.GetDirectories("/proc")
                    Dim pid As Integer
                    If Not Integer.TryParse(Path.GetFileName(d), pid) Then Continue For
                    Try
                        If File.ReadAllText(Path.Combine(d, "cmdline")).Contains("ValviMex2016.exe") Then utility = pid
                    Catch
                    End Try
                Next
                Threading.Thread.Sleep(20)
            End While
            Assert.True(utility <> 0, "ValviMex2016.exe was not started")
        Finally
            ' Only a process that was actually found is killed, so the utility does not outlive
            ' the test; the empty Catch covers one that has already exited.
            If utility <> 0 Then
                Try
                    Process.GetProcessById(utility).Kill()
                Catch
                End Try
            End If
            Deductor.CloseChildren()
        End Try
    End Sub
End Class
