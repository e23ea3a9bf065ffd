' Form 16 from TRACES (FY 2018-19 on): the zip as TRACES gives it, locked with the deductor's TAN,
' chosen in the screen: UNZipApp.exe (beside the program) unzips it and the text file in it is imported.
Public Class Form16TracesZipTests
    <Fact>
    Public Sub Form16Traces_PasswordZipIsUnzippedAndImported()
        Dim no = NewAssessee()
        Dim fy = Ui.Run(Function() Field(Of ComboBox)(List(), "cboFY").Text)
        Dim ay = CStr(CInt(fy.Substring(0, 4)) + 1)
        Dim lines = {String.Join("^", {"FH", "", "", "ACME EMPLOYER", "1 MAIN ROAD", "", "", "", "", "MAHARASHTRA", "411001", "", "", "AAACA1234A", "PNEA12345A", ay, "", "QRCPT0001",
                                      "CIT (TDS)", "", "", "", "", "", "PUNE", "411001", "", "", "15/06/" & ay}),
                     String.Join("^", {"FT", "1.0", "R SIGNER", "S SIGNER", "DIRECTOR", "PUNE"}),
                     String.Join("^", {"SP", "AAAPE1234E", "EMPLOYEE ZIP", "2 SIDE ROAD", "", "", "", "", "90000", "", "", "F", "4500", "4500", "", "QRCPT0003", "", "", "", "", "", "",
                                      "4500", "0510001", "00017", ay & "-01-07", "F", "", "", "", "TRACESZIP1", "6"})}
        ' The program starts the tool beside the running exe, here the test host's folder; Mono finds
        ' the tool's library through MONO_PATH, as the README runs the programs.
        Dim tool = Path.Combine(Application.StartupPath, "UNZipApp.exe")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UNZipApp.exe"), tool, True)
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() File.Delete(tool)
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "Form16TRACESFY1819ToolStripMenuItem").PerformClick())
        Dim f = OpenForm("frmForm16TRACESFY1819")
        ' The password is the deductor's TAN, typed on the screen's first tab.
        Dim tan = "PNEA12345A"
        Ui.Run(Sub() Field(Of TextBox)(f, "txtTAN").Text = tan)
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "h6traceszip-" & no)).FullName
        Dim zip = Path.Combine(folder, tan & "_Form16.zip")
        Using zs As New ZipOutputStream(File.Create(zip))
            zs.Password = tan
            zs.PutNextEntry(New ZipEntry(tan & "_Form16.txt"))
            Dim data = Text.Encoding.ASCII.GetBytes(String.Join(vbCrLf, lines))
            zs.Write(data, 0, data.Length)
        End Using
        Dim before = Ui.DialogHandler
        Ui.DialogHandler = Function(d As Form) AnswerFileDialog(d, zip, "Open") OrElse before(d)
        Dim monoPath = Environment.GetEnvironmentVariable("MONO_PATH")
        Environment.SetEnvironmentVariable("MONO_PATH", AppDomain.CurrentDomain.BaseDirectory)
        Try
            Ui.Run(Sub() Click(f, "btnImportFile_Click"))
        Finally
            Environment.SetEnvironmentVariable("MONO_PATH", monoPath)
            Ui.DialogHandler = before
            Directory.Delete(folder, True)
            Ui.Run(Sub() f.Close())
        End Try
        Assert.Equal({"This will delete all the certificate for the AY in File and regenerate the certificate" & vbCrLf & "Do you want to continue?",
                      "Certificated Imported Successfully from the file"}, Ui.Messages)
        Assert.Equal("EMPLOYEE ZIP", CStr(Sql("Select DeducteeName From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & no & " And CertificateNo='TRACESZIP1'")))
    End Sub
End Class
