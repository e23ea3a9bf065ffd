' Leaving the program from the client list's Exit button: it asks before closing, and with the
' backup option set it offers the backup first; refusing keeps the program open.
Public Class ExitTests
    Private Shared Sub ClickExit()
        Ui.Run(Sub()
                   Dim list = DefaultForm("frmAssesseeIndex")
                   Invoke(list, "btnExit_Click", list, EventArgs.Empty)
               End Sub)
    End Sub

    <Fact>
    Public Sub Exit_AsksToClose_OrOffersTheBackupFirst_AndStaysOpenWhenRefused()
        Program.Start()
        ' Without the backup option: the close question; No keeps the program open.
        SetGlobal("blnAskForBackup", False)
        Ui.Messages.Clear()
        Ui.Answers.Enqueue(DialogResult.No)
        ClickExit()
        Assert.Equal({"Do you want to close the Software?"}, Ui.Messages.ToArray())

        ' With it: the backup is offered first; Cancel keeps the program open.
        SetGlobal("blnAskForBackup", True)
        Ui.Messages.Clear()
        Ui.Answers.Enqueue(DialogResult.Cancel)
        ClickExit()
        Assert.Equal({"Do you want to take the Backup of TaxPro e-TDS?"}, Ui.Messages.ToArray())
        Assert.True(Ui.Run(Function() DefaultForm("frmAssesseeIndex").Visible AndAlso DefaultForm("MDIParent1").Visible))
        Assert.False(CBool(GlobalValue("blnExitFromExitButton")))
    End Sub

    ''' <summary>
    ''' Yes to the close question, the backup option off, ends the process: it is answered in a
    ''' process of its own, this assembly run as a program (Main below).
    ''' </summary>
    <Fact>
    Public Sub Exit_WithoutTheBackupOption_EndsTheProgramOnYes()
        Dim run As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ObtaNex.Tests.exe") & """") With {.UseShellExecute = False, .RedirectStandardError = True}
        Using p = Process.Start(run)
            Dim ended = p.WaitForExit(240000)
            If Not ended Then p.Kill()
            Assert.True(ended AndAlso p.ExitCode = 0, "the program did not end: " & p.StandardError.ReadToEnd())
        End Using
    End Sub

    Public Shared Sub Main()
        Program.Start()
        SetGlobal("blnAskForBackup", False)
        Ui.Answers.Enqueue(DialogResult.Yes)
        ClickExit()
    End Sub
End Class
