' Drives the mail manager's check (Form1) on mails made here, with the SQL Server host played by
' FakeSqlServer and the mail server by a local port that refuses.
Imports MimeKit
Imports ValviMex

Public Class MailCheckTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "mail004-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly form As Form1

    Public Sub New()
        ' Ui.Messages and Ui.Answers are shared by every test, so they are emptied before the form
        ' is built; the message assertions then count only what this test caused.
        Ui.Messages.Clear()
        Ui.Answers.Clear()
        Directory.CreateDirectory(folder)
        ' The shared-folder global is set before Form1 is constructed, so the form resolves its
        ' mail folder inside this test's temporary folder; saved attachments go to its
        ' TDSMailManager subfolder.
        SetGlobal("strSharedFolderPath", folder)
        form = Ui.Run(Function() New Form1())
        SetText("mskSearchDate", "01/04/2013")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() form.Dispose())
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
    End Sub

    Private Shared Sub SetGlobal(name As String, value As Object)
        ' The public static field is found by reflection on ValviMex.Globals and set with Nothing
        ' as the target; a misspelled name makes GetField return Nothing, and the call then
        ' throws.
        GetType(Form1).Assembly.GetType("ValviMex.Globals").GetField(name).SetValue(Nothing, value)
    End Sub

    Private Sub SetText(name As String, value As String)
        ' Controls.Find searches nested containers as well; taking element 0 throws when no
        ' control has that name.
        Ui.Run(Sub() form.Controls.Find(name, True)(0).Text = value)
    End Sub

    Private Sub CallForm(method As String, ParamArray args As Object())
        ' Non-public instance methods of the form are invoked by name on the UI thread; an
        ' exception inside the method arrives wrapped in a TargetInvocationException.
        Ui.Run(Sub() GetType(Form1).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, args))
    End Sub

    <Fact>
    Public Sub TracesMailIsReadForTanYearQuarterAndFormAndItsPdfSavedUnderItsName()
        Dim assessees As New DataTable
        For Each c In {"AssesseeNo", "Assessee_Name", "TAN", "File_No"}
            assessees.Columns.Add(c)
        Next
        ' The first row has a different TAN. The attachment name carries a TAN with its middle
        ' masked, and only the second row agrees with it outside the mask, so the look-up must
        ' carry that row's TAN.
        assessees.Rows.Add("8", "Other Deductor", "ABCD99999Z", "F-102")
        assessees.Rows.Add("7", "Sharma Traders", "ABCD12345E", "F-101")
        SetGlobal("dtAssessee", assessees)

        Dim pdf = System.Text.Encoding.ASCII.GetBytes("%PDF-1.4 intimation")
        Dim mime As New MimeMessage
        mime.From.Add(New MailboxAddress("TRACES", "intimations@tdscpc.gov.in"))
        mime.Subject = "Fwd: Regular statement processed"
        ' The receipt date is expected as day/month/year, so 20 November 2025 must appear as
        ' 20/11/2025 in the look-up.
        mime.Date = New DateTimeOffset(2025, 11, 20, 10, 0, 0, TimeSpan.Zero)
        ' The body gives FY 2024-25, but the look-up is expected to hold the four-digit form
        ' 2024-2025. Q2 and 26Q are expected as written.
        Dim body As New BodyBuilder With {.TextBody = "Dear Deductor, the statement for Q2 of FY 2024-25 for Form: 26Q has been processed."}
        body.Attachments.Add("ABCDXXXX5E_Q2_2024-25.pdf", pdf)
        mime.Body = body.ToMessageBody()

        Using server As New FakeSqlServer
            ' The register table is declared with its columns and no rows; server.Requests keeps
            ' the text of each request the connection sends.
            server.Table("TDS_TDSMailRegister", {"AssesseeNo", "ReceiptDate", "Assessee_Name", "TAN", "MailType", "MailSubject", "MailBody", "FY", "Quarter", "FormType", "Attachment", "FileName", "HashCode", "FileNo"})
            SetGlobal("cnTPTDS", New SqlClient.SqlConnection(server.ConnectionString))
            CallForm("CheckIntimationAndAcknowledgementPop3SSL", New OpenPop.Mime.Message(mime), "intimations@tdscpc.gov.in")

            ' Requests(0) is the first request sent, so the TAN look-up must come before any other
            ' database call of the check.
            Dim lookup = server.Requests(0)
            Assert.Contains("Where TAN =@TAN", lookup)
            For Each value In {"ABCD12345E", "20/11/2025", "Regular", "2024-2025", "Q2", "26Q"}
                Assert.Contains(value, lookup)
            Next
        End Using
        ' The attachment is saved byte for byte under its own name in the TDSMailManager
        ' subfolder, even though the register write then fails.
        Assert.Equal(pdf, File.ReadAllBytes(Path.Combine(folder, "TDSMailManager", "ABCDXXXX5E_Q2_2024-25.pdf")))
        ' The stand-in drops the register's write after the look-up: that failure is told, not swallowed.
        Assert.Single(Ui.Messages)
    End Sub

    <Fact>
    Public Sub HtmlOnlyTracesMailIsStillLookedUpForRegistering()
        Dim assessees As New DataTable
        For Each c In {"AssesseeNo", "Assessee_Name", "TAN", "File_No"}
            assessees.Columns.Add(c)
        Next
        assessees.Rows.Add("7", "Sharma Traders", "ABCD12345E", "F-101")
        SetGlobal("dtAssessee", assessees)

        Dim mime As New MimeMessage
        mime.From.Add(New MailboxAddress("TRACES", "intimations@tdscpc.gov.in"))
        mime.Subject = "Regular statement processed"
        mime.Date = New DateTimeOffset(2025, 11, 20, 10, 0, 0, TimeSpan.Zero)
        ' Only an HTML body is set, so the quarter, FY and form type have to be read from the HTML
        ' part.
        Dim body As New BodyBuilder With {.HtmlBody = "<p>Dear Deductor, the statement for Q2 of FY 2024-25 for Form: 26Q has been processed.</p>"}
        body.Attachments.Add("ABCDXXXX5E_Q2_2024-25.pdf", System.Text.Encoding.ASCII.GetBytes("%PDF-1.4 intimation"))
        mime.Body = body.ToMessageBody()

        Using server As New FakeSqlServer
            server.Table("TDS_TDSMailRegister", {"AssesseeNo", "ReceiptDate", "Assessee_Name", "TAN", "MailType", "MailSubject", "MailBody", "FY", "Quarter", "FormType", "Attachment", "FileName", "HashCode", "FileNo"})
            SetGlobal("cnTPTDS", New SqlClient.SqlConnection(server.ConnectionString))
            CallForm("CheckIntimationAndAcknowledgementPop3SSL", New OpenPop.Mime.Message(mime), "intimations@tdscpc.gov.in")

            ' Any request may match here, not only the first.
            Assert.Contains(server.Requests, Function(r) r.Contains("Where TAN =@TAN") AndAlso r.Contains("ABCD12345E") AndAlso r.Contains("26Q"))
        End Using
    End Sub

    <Fact>
    Public Sub ImapCheckAgainstARefusingServerSaysLoginFailed()
        ' Port 0 makes the system pick a free port; stopping the listener at once leaves a local
        ' port on which connections are refused.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        SetText("txtPop3Host", "localhost")
        SetText("txtPort", port.ToString())

        CallForm("CheckMailIMAPSSL", CShort(1))

        ' The refused connection must yield exactly one message, the login-failure text, and
        ' nothing more.
        Assert.Equal({"Login to Mail Server Unsuccessful. Please check the IMAP setting you have given. Also confirm IMAP is enable  in your email a/c"}, Ui.Messages.ToArray())
    End Sub

    <Fact>
    Public Sub ZeroSizePdfsAreClearedFromTheMailFolderBeforeTheCheck()
        Dim box = Path.Combine(folder, "TDSMailManager")
        Directory.CreateDirectory(box)
        File.WriteAllBytes(Path.Combine(box, "AAAA11111A_empty.pdf"), {})
        File.WriteAllBytes(Path.Combine(box, "BBBB22222B_full.pdf"), {37, 80, 68, 70})
        File.WriteAllBytes(Path.Combine(box, "CCCC33333C_empty.zip"), {})

        CallForm("DeleteZeroSizeFile")

        ' Only the empty .pdf is removed: the non-empty PDF stays, and so does the empty .zip. The
        ' names are sorted so that directory order does not matter.
        Assert.Equal({"BBBB22222B_full.pdf", "CCCC33333C_empty.zip"}, Directory.GetFiles(box).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n).ToArray())
    End Sub
End Class
