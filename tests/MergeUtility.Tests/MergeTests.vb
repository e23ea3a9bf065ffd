' Drives frmMerge as a user would: fills its folder boxes, ticks its boxes and presses its buttons.
Imports System.Security.Cryptography.X509Certificates
Imports Org.BouncyCastle.Asn1.X509
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Generators
Imports Org.BouncyCastle.Crypto.Operators
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Math
Imports Org.BouncyCastle.Pkcs
Imports Org.BouncyCastle.Security
Imports WindowsApplication1

Public Class MergeTests
    Implements IDisposable

    ''' <summary>
    ''' Every folder a test makes lives under this unique root, so Dispose removes all of them at
    ''' once.
    ''' </summary>
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), "merge16-" & Guid.NewGuid().ToString("N"))
    Private form As frmMerge

    Public Sub New()
        Ui.Messages.Clear()
        Ui.Answers.Clear()
        ' The dialog handler is static, so it is cleared here; otherwise a handler left by an
        ' earlier test could answer this test's dialogs.
        Ui.DialogHandler = Nothing
        ' The form is shown, not only constructed, on the UI thread.
        form = Ui.Run(Function()
                          Dim f As New frmMerge()
                          f.Show()
                          Return f
                      End Function)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.DialogHandler = Nothing
        Ui.Run(Sub() form.Dispose())
        ' Called after the form is disposed, so its file handles on merged or signed PDFs no
        ' longer hold the folders.
        If Directory.Exists(root) Then Directory.Delete(root, True)
    End Sub

    Private Function Folder(name As String) As String
        Dim p = Path.Combine(root, name)
        Directory.CreateDirectory(p)
        Return p
    End Function

    ''' <summary>Writes a PDF of the given number of pages, each page saying where it came from.</summary>
    Private Shared Sub MakePdf(file As String, pages As Integer)
        ' Each page's text names its source file and page number, and merged page counts follow
        ' from the pages argument.
        Dim doc As New Document(PageSize.A4)
        Using out As New FileStream(file, FileMode.Create)
            PdfWriter.GetInstance(doc, out)
            doc.Open()
            For i = 1 To pages
                ' A new page is started only from the second page on, so the document has exactly
                ' the requested number of pages.
                If i > 1 Then doc.NewPage()
                doc.Add(New Paragraph(Path.GetFileName(file) & " page " & i))
            Next
            doc.Close()
        End Using
    End Sub

    Private Shared Function PageCount(file As String) As Integer
        Dim r As New PdfReader(file)
        PageCount = r.NumberOfPages
        ' The reader is closed to release the file, so the folder can be deleted later.
        r.Close()
    End Function

    Private Sub SetText(name As String, value As String)
        Ui.Run(Sub() form.Controls.Find(name, True)(0).Text = value)
    End Sub

    Private Sub Press(name As String)
        Ui.Run(Sub() CType(form.Controls.Find(name, True)(0), Button).PerformClick())
    End Sub

    <Fact>
    Public Sub Start_WithTheYearOpensTheMergeForm()
        ' The utility is started with the year 2025 as its argument; it is expected to stay open
        ' on its form rather than exit.
        Dim run As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GalreRenForm16MergeUtility.exe") & """ 2025") With {.UseShellExecute = False, .RedirectStandardError = True}
        Using p = Process.Start(run)
            Dim stopped = p.WaitForExit(8000)
            ' The process is killed before stderr is read, so ReadToEnd returns; a process that
            ' exited on its own reports its stderr as the failure text.
            If Not stopped Then p.Kill()
            Assert.False(stopped, p.StandardError.ReadToEnd())
        End Using
    End Sub

    ''' <summary>Part-A, Part-B and 12BA folders with two PANs that match and one that does not.</summary>
    Private Function FillFolders() As String
        ' The PAN AAAPA1111A has Part-A 1, Part-B 2 and 12BA 1 pages, 4 in all. BBBPB2222B has 2
        ' plus 1, so 3. CCCPC3333C has Part-A only.
        Dim a = Folder("PartA"), b = Folder("PartB"), ba = Folder("12BA"), merged = Folder("Merged")
        MakePdf(Path.Combine(a, "AAAPA1111A_PartA.pdf"), 1)
        MakePdf(Path.Combine(a, "BBBPB2222B_PartA.pdf"), 2)
        MakePdf(Path.Combine(a, "CCCPC3333C_PartA.pdf"), 1)
        MakePdf(Path.Combine(b, "AAAPA1111A_PartB.pdf"), 2)
        MakePdf(Path.Combine(b, "BBBPB2222B_PartB.pdf"), 1)
        MakePdf(Path.Combine(ba, "Form12BA_AAAPA1111A.pdf"), 1)
        SetText("txtPartA", a)
        SetText("txtPartB", b)
        SetText("txt12BAPath", ba)
        SetText("txtMergeForm16", merged)
        Return merged
    End Function

    <Fact>
    Public Sub CreateMergedForm16_WritesOneFilePerMatchedPan()
        Dim merged = FillFolders()

        Press("btnCreateMergeForm16")

        Assert.Contains("Form 16 Merge Successfully", Ui.Messages)
        ' 1 Part-A + 2 Part-B + 1 12BA page gives 4.
        Assert.Equal(4, PageCount(Path.Combine(merged, "AAAPA1111A.pdf")))
        Assert.Equal(3, PageCount(Path.Combine(merged, "BBBPB2222B.pdf")))
        Assert.False(File.Exists(Path.Combine(merged, "CCCPC3333C.pdf")))
    End Sub

    <Fact>
    Public Sub CreateMergedForm16_PanWithoutPartBMergesPartAWith12BA()
        Dim merged = FillFolders()
        ' With a 12BA file but no Part-B, CCCPC3333C gets 1 + 1 = 2 pages, and the run still
        ' reports only success.
        MakePdf(Path.Combine(root, "12BA", "Form12BA_CCCPC3333C.pdf"), 1)

        Press("btnCreateMergeForm16")

        Assert.Equal({"Form 16 Merge Successfully"}, Ui.Messages)
        Assert.Equal(2, PageCount(Path.Combine(merged, "CCCPC3333C.pdf")))
    End Sub

    <Fact>
    Public Sub DigitallySign_SignsEveryPageOfEveryMergedFile()
        Dim merged = FillFolders()
        Dim signed = Folder("Signed")
        Dim cert = MakeCertificate("Form16 Test Signer")
        ' The picker is expected to hold exactly one ListBox (Single throws otherwise). The item
        ' containing this certificate's thumbprint is selected and confirmed.
        Ui.DialogHandler = Function(f)
                               Dim list = f.Controls.OfType(Of ListBox)().Single()
                               list.SelectedIndex = list.Items.Cast(Of String)().ToList().FindIndex(Function(t) t.Contains(cert.Thumbprint))
                               f.DialogResult = DialogResult.OK
                               Return True
                           End Function
        ' Installing inside Try/Finally takes the certificate and key out of the stores even when
        ' the merge throws.
        Install(cert, True)
        Try
            SetText("txtSignedPath", signed)
            Ui.Run(Sub() CType(form.Controls.Find("chkDigitallySign", True)(0), CheckBox).Checked = True)

            Press("btnCreateMergeForm16")
        Finally
            Install(cert, False)
        End Try

        Dim status = Ui.Run(Function() form.Controls.Find("txtStatus", True)(0).Text)
        ' Both merged files must be signed. The messages are added to the failure text to show why
        ' not.
        Assert.True(status.Contains("2 file(s) signed successfully."), status & String.Join(" | ", Ui.Messages))
        For Each pan In {"AAAPA1111A", "BBBPB2222B"}
            Dim r As New PdfReader(Path.Combine(signed, pan & ".pdf"))
            Dim names = r.AcroFields.GetSignatureNames()
            ' Element 0 of a field position is its page number. Sorted over all signatures, these
            ' must equal 1 to the page count, so each page has exactly one signature.
            Assert.Equal(Enumerable.Range(1, r.NumberOfPages), names.Select(Function(n) CInt(r.AcroFields.GetFieldPositions(n)(0))).OrderBy(Function(pg) pg))
            Assert.All(names, Sub(n) Assert.True(r.AcroFields.VerifySignature(n).Verify()))
            ' The last signature must cover the whole file, so no change follows it.
            Assert.True(r.AcroFields.SignatureCoversWholeDocument(names.Last()))
            r.Close()
        Next
        ' Only the two merged files appear in the signed folder.
        Assert.Equal({"AAAPA1111A.pdf", "BBBPB2222B.pdf"}, Directory.GetFiles(signed).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
    End Sub

    <Fact>
    Public Sub CreateMergedForm16_SecondRunInOneSessionReplacesTheMergedFiles()
        Dim merged = FillFolders()

        Press("btnCreateMergeForm16")
        Press("btnCreateMergeForm16")

        Assert.Equal({"Form 16 Merge Successfully", "Form 16 Merge Successfully"}, Ui.Messages)
        ' 4 pages, not 8: the second run replaces the merged file instead of adding to it.
        Assert.Equal(4, PageCount(Path.Combine(merged, "AAAPA1111A.pdf")))
    End Sub

    ''' <summary>
    ''' Each case points one box at a folder another box already uses, or blanks the output box.
    ''' Only the matching refusal message may appear.
    ''' </summary>
    <Theory>
    <InlineData("txtPartB", "PartA", "Part-A and Part-B File Path can not be same")>
    <InlineData("txt12BAPath", "PartB", "Form 12BA Path must be different than Part-A and Part-B File Path")>
    <InlineData("txt12BBPath", "12BA", "Form 12BB Path must be different than Part-A, Part-B and 12BA File Path")>
    <InlineData("txtOthFile", "12BA", "Form Other File Path must be different than Part-A, Part-B, 12BB and 12BA File Path")>
    <InlineData("txtMergeForm16", "", "Please specify the all 3 Path properly")>
    Public Sub CreateMergedForm16_RefusesMissingOrSharedFolders(box As String, folderName As String, message As String)
        Dim merged = FillFolders()
        ' An empty folder name blanks the box instead of naming the root.
        SetText(box, If(folderName = "", "", Path.Combine(root, folderName)))

        Press("btnCreateMergeForm16")

        Assert.Equal({message}, Ui.Messages)
        ' An empty merged folder shows the check stops before any file is written.
        Assert.Empty(Directory.GetFiles(merged))
    End Sub

    <Fact>
    Public Sub CreateMergedForm16_SoftwareNamesTakeThePanFromTheEndAndAmbiguousPartsAreNotUsed()
        ' With chkPartASoftware ticked, Part-A names carry the PAN at their end. BBBPB2222B has
        ' two Part-B files, so it gets no merged file at all.
        Dim a = Folder("SoftA"), b = Folder("SoftB"), merged = Folder("SoftMerged")
        MakePdf(Path.Combine(a, "Form16_AAAPA1111A.pdf"), 1)
        MakePdf(Path.Combine(a, "Form16_BBBPB2222B.pdf"), 1)
        MakePdf(Path.Combine(b, "AAAPA1111A_PartB.pdf"), 2)
        MakePdf(Path.Combine(b, "BBBPB2222B_PartB_1.pdf"), 1)
        MakePdf(Path.Combine(b, "BBBPB2222B_PartB_2.pdf"), 1)
        SetText("txtPartA", a)
        SetText("txtPartB", b)
        SetText("txtMergeForm16", merged)
        Ui.Run(Sub() CType(form.Controls.Find("chkPartASoftware", True)(0), CheckBox).Checked = True)

        Press("btnCreateMergeForm16")

        Assert.Equal({"Form 16 Merge Successfully"}, Ui.Messages)
        Assert.Equal({Path.Combine(merged, "AAAPA1111A.pdf")}, Directory.GetFiles(merged))
        ' AAAPA1111A: 1 Part-A + 2 Part-B pages give 3.
        Assert.Equal(3, PageCount(Path.Combine(merged, "AAAPA1111A.pdf")))
    End Sub

    <Fact>
    Public Sub CreateMergedForm16_StopsWithTheErrorOnAPartANameShorterThanAPan()
        Dim merged = FillFolders()
        ' A1 is shorter than a ten-character PAN; the run must end with a single message that is
        ' not the success text.
        MakePdf(Path.Combine(root, "PartA", "A1.pdf"), 1)

        Press("btnCreateMergeForm16")

        Assert.Single(Ui.Messages)
        Assert.DoesNotContain("Form 16 Merge Successfully", Ui.Messages)
    End Sub

    <Fact>
    Public Sub DigitallySign_CancelledPickerSignsNothing()
        Dim merged = FillFolders()
        Dim signed = Folder("Signed")
        Dim cert = MakeCertificate("Form16 Cancel Signer")
        Ui.DialogHandler = Function(f)
                               ' Cancelling the picker leaves the merge in place: both merged
                               ' files exist, the signed folder stays empty, and "Certificate not
                               ' found" follows the success message.
                               f.DialogResult = DialogResult.Cancel
                               Return True
                           End Function
        Install(cert, True)
        Try
            SetText("txtSignedPath", signed)
            Ui.Run(Sub() CType(form.Controls.Find("chkDigitallySign", True)(0), CheckBox).Checked = True)

            Press("btnCreateMergeForm16")
        Finally
            Install(cert, False)
        End Try

        Assert.Equal({"Form 16 Merge Successfully", "Certificate not found"}, Ui.Messages)
        Assert.Equal(2, Directory.GetFiles(merged).Length)
        Assert.Empty(Directory.GetFiles(signed))
    End Sub

    ''' <summary>
    ''' Puts the certificate with its private key in the user's personal store "My" (certmgr -add -c My),
    ''' and trusts it as a root, as Mono keeps them (certmgr -add / -importKey, cert-sync):
    ''' the key in a key container named by Mono's certificate hash, the root in the user's new-format Trust
    ''' store that Mono's X509Certificate2.Verify reads. With add False, takes them out again.
    ''' </summary>
    Private Shared Sub Install(cert As X509Certificate2, add As Boolean)
        Dim my As New X509Store(StoreName.My, StoreLocation.CurrentUser)
        my.Open(OpenFlags.ReadWrite)
        Dim monoSecurity = System.Reflection.Assembly.Load("Mono.Security, Version=4.0.0.0, Culture=neutral, PublicKeyToken=0738eb9f132ed756")
        ' The Mono.Security types are reached through late-bound Object calls on a
        ' reflection-loaded assembly; TrustedRoot is the new-format current-user trust store.
        Dim trust As Object = monoSecurity.GetType("Mono.Security.X509.X509StoreManager").GetProperty("NewCurrentUser").GetValue(Nothing).TrustedRoot
        Dim monoCert As Object = Activator.CreateInstance(monoSecurity.GetType("Mono.Security.X509.X509Certificate"), cert.RawData)
        ' BitConverter gives hex pairs joined by dashes; removing them yields the container name
        ' Mono derives from the certificate hash.
        Dim container = BitConverter.ToString(monoCert.Hash).Replace("-", "")
        Dim key As New System.Security.Cryptography.RSACryptoServiceProvider(New System.Security.Cryptography.CspParameters With {.KeyContainerName = container})
        If add Then
            my.Add(cert)
            ' ExportParameters(True) needs the private key to be exportable, as MakeCertificate
            ' loads it. PersistKeyInCsp keeps the key in its container after Dispose.
            key.ImportParameters(CType(cert.PrivateKey, System.Security.Cryptography.RSA).ExportParameters(True))
            key.PersistKeyInCsp = True
            trust.Import(monoCert)
        Else
            my.Remove(cert)
            ' With persistence turned off, disposing the provider deletes the key container.
            key.PersistKeyInCsp = False
            trust.Remove(monoCert)
        End If
        key.Dispose()
        my.Close()
    End Sub

    ''' <summary>A self-signed RSA certificate with its private key, made as a PFX.</summary>
    Private Shared Function MakeCertificate(cn As String) As X509Certificate2
        Dim gen As New RsaKeyPairGenerator()
        ' Keys are 2048 bits, so each CRT part is about 1024 bits.
        gen.Init(New KeyGenerationParameters(New SecureRandom(), 2048))
        ' Mono's store hands its key to the TLS library as DER that keeps the leading zero bytes of
        ' fixed-length parameters, which that library refuses: such keys are drawn again.
        Dim keys As AsymmetricCipherKeyPair, k As RsaPrivateCrtKeyParameters
        Do
            keys = gen.GenerateKeyPair()
            k = CType(keys.Private, RsaPrivateCrtKeyParameters)
        Loop Until k.Exponent.BitLength > 2040 AndAlso {k.P, k.Q, k.DP, k.DQ, k.QInv}.All(Function(v) v.BitLength > 1016)
        Dim name As New X509Name("CN=" & cn)
        Dim cg As New Org.BouncyCastle.X509.X509V3CertificateGenerator()
        ' Clock ticks give a serial number that differs between runs.
        cg.SetSerialNumber(BigInteger.ValueOf(DateTime.Now.Ticks))
        cg.SetIssuerDN(name)
        cg.SetSubjectDN(name)
        ' The certificate is valid from a day before now until thirty days after, so a small clock
        ' difference does not make it not yet valid.
        cg.SetNotBefore(DateTime.UtcNow.AddDays(-1))
        cg.SetNotAfter(DateTime.UtcNow.AddDays(30))
        cg.SetPublicKey(keys.Public)
        Dim bc = cg.Generate(New Asn1SignatureFactory("SHA256WithRSA", keys.Private))
        Dim pfx = New Pkcs12StoreBuilder().Build()
        pfx.SetKeyEntry("signer", New AsymmetricKeyEntry(keys.Private), {New X509CertificateEntry(bc)})
        Dim ms As New MemoryStream()
        pfx.Save(ms, "test".ToCharArray(), New SecureRandom())
        ' Exportable lets Install export the private key. PersistKeySet keeps the key material
        ' once loaded.
        Return New X509Certificate2(ms.ToArray(), "test", X509KeyStorageFlags.Exportable Or X509KeyStorageFlags.PersistKeySet)
    End Function
End Class
