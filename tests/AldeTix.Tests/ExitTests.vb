' Exit from the main window's menu asks before closing; the client list's Exit ends the program.
Public Class ExitTests

    <Fact>
    Public Sub ExitAsksToCloseAndNoKeepsTheProgramOpen()
        Program.Start()
        Ui.Messages.Clear()
        Ui.Answers.Enqueue(DialogResult.No)
        Dim open = Ui.Run(Function()
                              Dim main = DefaultForm("MDIParent1")
                              Field(Of ToolStripMenuItem)(main, "ExitToolStripMenuItem").PerformClick()
                              Return main.Visible
                          End Function, 60)
        Assert.Equal({"Do you want to Close the TaxPro e-TDS Software"}, Ui.Messages)
        Assert.True(open)
    End Sub

    ''' <summary>
    ''' The client list's Exit ends the process, so it is pressed in a process of its own: this
    ''' assembly run as a program (Main below) with the answer to the backup offer.
    ''' </summary>
    <Theory>
    <InlineData("No")>
    <InlineData("Yes")>
    Public Sub ClientListExit_EndsTheProgramWhicheverTheAnswerToTheBackupOffer(answer As String)
        Dim run As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AldeTix.Tests.exe") & """ " & answer) With {.UseShellExecute = False, .RedirectStandardError = True}
        Using p = Process.Start(run)
            Dim ended = p.WaitForExit(240000)
            If Not ended Then p.Kill()
            Assert.True(ended AndAlso p.ExitCode = 0, "the program did not end: " & p.StandardError.ReadToEnd())
        End Using
    End Sub

    ''' <summary>
    ''' The main window's Exit with the backup accepted starts the backup tool and ends; the tool is
    ''' not beside the program here.
    ''' </summary>
    <Fact>
    Public Sub MenuExit_WithTheBackupAcceptedAndNoBackupTool_EndsTheProgram()
        ClientListExit_EndsTheProgramWhicheverTheAnswerToTheBackupOffer("Menu")
    End Sub

    Public Shared Sub Main(args As String())
        Program.Start()
        ' StartTests: the start alone; the year the client list opens on is written out.
        If args(0) = "Start" Then
            Console.WriteLine("year " & Ui.Run(Function() Ctl(Of ComboBox)(DefaultForm("frmAssesseeIndex"), "cboFY").Text))
            Return
        ElseIf args(0) = "Menu" Then
            ' Yes to close, Yes to the backup offer.
            Ui.Answers.Enqueue(DialogResult.Yes)
            Ui.Answers.Enqueue(DialogResult.Yes)
            Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ExitToolStripMenuItem").PerformClick(), 60)
            Return
        End If
        ' Yes is followed by the offer to change the backup path (No: the path already set is used).
        Ui.Answers.Enqueue(If(args(0) = "Yes", DialogResult.Yes, DialogResult.No))
        Ui.Answers.Enqueue(DialogResult.No)
        Ui.Run(Sub() Ctl(Of Button)(DefaultForm("frmAssesseeIndex"), "btnExit").PerformClick(), 60)
    End Sub
End Class
