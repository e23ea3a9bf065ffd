' Merges per-person PDF certificate parts into one file each and can then put a visible digital
' signature on every page of each merged file. MergeAndSignCertificate scans the three source
' folders into form-level name arrays. It pairs each Part B file with its Part A file, and
' optionally a matching 12BA file, by a key cut from the Part B name, and hands each set to
' ExtractAndMergePdfPages. If the sign checkbox is ticked, SignwithPFX asks the user for a
' certificate and calls CreateSignatureAllPages once per merged PDF. That method uses
' GetCustomSignature for the visible text and bumps the shared Processed counter on each success.
' The remaining handlers launch an external merge executable and swap button images on hover.
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Security.Cryptography.X509Certificates
Imports Org.BouncyCastle.X509
Imports iTextSharp.text.pdf.security
Imports System.Text
Imports System.IO
Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the whole batch: it fills strPartAFileList, strPartBFileList and strPart12BAFileList
    ''' from the folders, merges each matched set into strMergeFilePath, and then optionally signs
    ''' into strSignedPath. Any error, including one raised by SignwithPFX, jumps to err_Renamed,
    ''' shows the message and skips the final completion text.
    ''' </summary>
    Private Sub MergeAndSignCertificate(strPartAPath As String, strPartBPath As String, str12BAPath As String, strMergeFilePath As String, strSignedPath As String)
        Dim str12BA As String
        On Error GoTo err_Renamed
        Dim cnt As Long
        ' Processed counts signed files; it is reset here and again in SignwithPFX, and only
        ' CreateSignatureAllPages increments it.
        Processed = 0
        cnt = 0
        Dim obj
        Dim strPartAFile
        ' The name arrays are filled from index 0 with no gaps, so the loops below can stop at the
        ' first Nothing slot.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(strPartAPath)

            ' The test compares the last three characters case-insensitively, so "a.PDF" and
            ' "a.pdf" both qualify.
            If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                ' Splitting on backslash and taking the last element keeps only the bare file
                ' name; the folder is re-added later when full paths are built.
                obj = Split(foundFile, "\")
                strPartAFileList(cnt) = obj(obj.length - 1)
                cnt = cnt + 1
            End If
        Next

        cnt = 0

        For Each foundFile As String In My.Computer.FileSystem.GetFiles(strPartBPath)
            If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                obj = Split(foundFile, "\")
                strPartBFileList(cnt) = obj(obj.length - 1)
                cnt = cnt + 1
            End If
        Next

        cnt = 0
        ' The 12BA folder is optional; with an empty path its list is never scanned and
        ' full12BAPath stays empty, so merges contain only Part A and Part B.
        If str12BAPath <> "" Then
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(str12BAPath)
                If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                    obj = Split(foundFile, "\")
                    strPart12BAFileList(cnt) = obj(obj.length - 1)
                    cnt = cnt + 1
                End If
            Next
        End If
        strPartAFile = ""
        Dim strPartAFileName As String = ""
        Dim strPartBFileName As String = ""
        Dim fullPartAPath As String = ""
        Dim fullPartBPath As String = ""
        Dim fullMergePath As String = ""
        Dim full12BAPath As String = ""
        Dim Assyear As String
        Dim str12BAFileName As String = ""
        ' Only the first four characters of the assessment-year box are used, e.g. "2023-24" gives
        ' "2023".
        Assyear = txtAY.Text.Substring(0, 4)
        'Merge Start here
        txtStatus.Text = txtStatus.Text & System.Environment.NewLine & "Merge File Status :"
        Dim cnt2 As Long = 0
        ' The status text is snapshotted once, so each per-file message below replaces the
        ' previous one instead of piling up.
        Dim str As String = txtStatus.Text
        ' This walks Part B names in folder order and stops at the first empty slot, which marks
        ' the end of the filled part of the array.
        For Fileno As Integer = 0 To strPartBFileList.Length - 1
            full12BAPath = ""
            str12BAFileName = ""
            If strPartBFileList(Fileno) Is Nothing Then
                Exit For
            Else
                'Extract PAN from Part b File name
                strPartBFileName = Microsoft.VisualBasic.Right(strPartBFileList(Fileno), 14).Substring(0, 10)

                ' The last 14 characters of the Part B name are taken to be a 10-character key
                ' plus ".pdf". For example "X_ABCDE1234F.pdf" gives "ABCDE1234F", and with Assyear
                ' "2023" the expected Part A name is "ABCDE1234F_2023-24.pdf" (23 + 1 = 24).
                strPartAFile = strPartBFileName & "_" & Assyear & "-" & (Val(Assyear.Substring(2, 2)) + 1).ToString & ".pdf"

                ' A Part B file with no Part A file of that exact name is skipped silently and not
                ' counted in cnt2.
                If System.IO.File.Exists(strPartAPath & "\" & strPartAFile) Then

                    fullPartAPath = strPartAPath & "\" & strPartAFile
                    fullPartBPath = strPartBPath & "\" & strPartBFileList(Fileno)
                    ' The merged output takes the Part B file's name, so a rerun overwrites
                    ' earlier merges of the same person.
                    fullMergePath = strMergeFilePath & "\" & strPartBFileList(Fileno)

                    If str12BAPath <> "" Then
                        For PartAFileno As Long = 0 To strPart12BAFileList.Length - 1
                            If strPart12BAFileList(PartAFileno) Is Nothing Then
                                Exit For
                            Else
                                str12BA = strPart12BAFileList(PartAFileno)
                                ' Matching is a plain substring test on the key, and the first
                                ' 12BA name containing it wins.
                                If str12BA.Contains(strPartBFileName) Then
                                    str12BAFileName = strPart12BAFileList(PartAFileno)
                                    full12BAPath = str12BAPath & "\" & str12BAFileName
                                    Exit For
                                End If

                            End If

                        Next
                    End If


                    txtStatus.Text = str & System.Environment.NewLine & "Merging File " & strPartAFile & ", " & strPartBFileList(Fileno) & " , " & str12BAFileName & " in progress.."
                    ' An exception thrown here leaves through err_Renamed, so later Part B files
                    ' in the list are not merged.
                    ExtractAndMergePdfPages(fullPartAPath, fullPartBPath, full12BAPath, fullMergePath)
                    cnt2 = cnt2 + 1
                End If
            End If
        Next

        txtStatus.Text = str & System.Environment.NewLine & cnt2.ToString() & " Files Merged Successfully." & System.Environment.NewLine

        ' Signing covers every PDF found in the merge folder, including files left there by
        ' earlier runs, not just the ones merged in this call.
        If chkDigitallySignCertificate.Checked = True Then
            'Sign file started here
            SignwithPFX(strMergeFilePath, strSignedPath)
        End If

        txtStatus.Text = txtStatus.Text & System.Environment.NewLine & "Process completed successfully." & System.Environment.NewLine & "Merge Files available at " & strMergeFilePath & System.Environment.NewLine & "Digitally Signed Files available at " & strSignedPath


ExitSub:
        Exit Sub
err_Renamed:
        MsgBox(Err.Description)
        Resume ExitSub
    End Sub


    ''' <summary>
    ''' Lets the user pick one certificate, then signs each PDF in strMergeFilePath into
    ''' strSignedPath under the same name. The printer, print-folder and email-folder parameters are
    ''' not read here.
    ''' </summary>
    Private Sub SignwithPFX(Optional strMergeFilePath As String = "", Optional strSignedPath As String = "", Optional strPrinter As String = "", Optional strPrintFolder As String = "", Optional strEmailFolder As String = "")
        Dim Signed As Boolean
        Dim myCertificate As X509Certificate2 = Nothing

        On Error GoTo errHandler
        Dim szMsg As String
        txtStatus.Text = txtStatus.Text & System.Environment.NewLine & "Signing Status: "


        Dim str As String = txtStatus.Text
        Me.Cursor = Cursors.WaitCursor

        Dim da As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet

        Dim i As Integer = 0
        Dim PartAFileNo As Integer = 0
        Processed = 0

        Dim store As X509Store = Nothing
        ' The current user's personal store is opened with OpenExistingOnly, so the call fails
        ' rather than creating a store that does not exist.
        store = New X509Store(StoreLocation.CurrentUser)
        store.Open(OpenFlags.OpenExistingOnly)

        Dim valid As Boolean = True
        ' The last argument True limits the result to certificates that pass validation, so
        ' expired or untrusted ones are not offered.
        Dim certFound As X509Certificate2Collection = store.Certificates.Find(X509FindType.FindByIssuerName, "", True)
        store.Close()

        ' With nothing found the method returns before any file is touched, and the caller still
        ' goes on to print its completion message.
        If certFound.Count = 0 Then
            MessageBox.Show("You don't have any valid digital certificate installed. Digital Signing of Certificate Failed. Checked USB Token is pluged in or not.", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            Exit Sub
        End If

        If myCertificate Is Nothing Then
            ' This shows the standard Windows certificate picker with single selection; cancelling
            ' it returns an empty collection and ends signing.
            Dim collection As X509Certificate2Collection = X509Certificate2UI.SelectFromCollection(certFound, Nothing, Nothing, X509SelectionFlag.SingleSelection)
            If collection.Count > 0 Then
                myCertificate = collection(0)
            Else

                MessageBox.Show("Certificate not found")
                Exit Sub
            End If

        End If


        ' Every PDF in the merge folder is signed in folder order; PartAFileNo indexes
        ' strMergeFileList and advances once per PDF.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(strMergeFilePath)
            On Error GoTo errHandler
            If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                Dim obj = Split(foundFile, "\")

                strMergeFileList(PartAFileNo) = obj(obj.length - 1)
                szMsg = "Signing " + foundFile + " in progress..."

                txtStatus.Text = str & System.Environment.NewLine & szMsg

                ' Reason, contact, location and watermark are passed empty, so the visible text
                ' carries only the signer name and the date. SignatureAllPages True puts one
                ' signature on each page. A failure inside returns False after its own message box
                ' and does not stop the loop.
                Signed = CreateSignatureAllPages(foundFile, strSignedPath & "\" & strMergeFileList(PartAFileNo), "", "", "", "", True, "", myCertificate)

                If Signed = True Then
                    On Error Resume Next


                End If
                PartAFileNo = PartAFileNo + 1
            End If
        Next

        ' Processed counts only files whose signing reached the success path, so it can be lower
        ' than the number of PDFs in the folder.
        txtStatus.Text = str & System.Environment.NewLine & Processed.ToString() & " file(s) signed successfully." & System.Environment.NewLine

        Me.Cursor = Cursors.Default
        Exit Sub
errHandler:
        If store IsNot Nothing Then store.Close()
        ' Raised on to MergeAndSignCertificate, which shows it instead of reporting success.
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Sub

    ''' <summary>
    ''' Signs CertificateToSign into SignedCertificate using cert's private key. With
    ''' SignatureAllPages each page gets its own visible signature, added as successive revisions
    ''' through temporary files; otherwise only the last page is signed. It returns True on success
    ''' and increments Processed; on any error it shows a message, returns False and cleans up.
    ''' </summary>
    Public Function CreateSignatureAllPages(ByVal CertificateToSign As String, ByVal SignedCertificate As String, ByVal SignatureReason As String, ByVal SignatureContact As String, ByVal SignatureLocation As String, ByVal WaterMark As String, SignatureAllPages As Boolean, Optional strPasswordToSet As String = "", Optional cert As System.Security.Cryptography.X509Certificates.X509Certificate2 = Nothing) As Boolean


        On Error GoTo err_Renamed
        Dim bCompleted As Boolean
        Dim stamper As PdfStamper
        Dim reader1 As PdfReader
        Dim fsOut As FileStream = Nothing
        Dim lst As Object

        Dim oParser As New X509CertificateParser()

        ' The chain holds only the signer's own certificate, converted to the BouncyCastle type
        ' that the iTextSharp signing API needs.
        Dim aParsedCertificateChain() As Org.BouncyCastle.X509.X509Certificate = New Org.BouncyCastle.X509.X509Certificate() {oParser.ReadCertificate(cert.RawData)}

        Dim MergeFile As String = ""

        Dim reader As PdfReader = New PdfReader(CertificateToSign)

        Dim TotalpageCnt As Integer = reader.NumberOfPages

        Dim pgno, fldno As Integer

        ' Pages are numbered from 1, matching the page numbers PdfReader and SetVisibleSignature
        ' expect.
        For pgno = 1 To TotalpageCnt
            Dim ph As PdfSignatureAppearance

            If SignatureAllPages Then
                ' Each page writes to its own numbered file: for "out.pdf" with 3 pages these are
                ' "out1.pdf", "out2.pdf" and "out3.pdf". The last four characters are cut off as
                ' the extension.
                Dim fs As FileStream = New FileStream(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & pgno.ToString() & ".pdf", FileMode.Create, FileAccess.Write)
                fsOut = fs

                If strPasswordToSet <> "" Then

                    ' The final True opens the stamper in append mode, so each new signature is
                    ' added as an incremental revision and earlier page signatures stay valid.
                    stamper = PdfStamper.CreateSignature(reader, fs, "\"c, Nothing, True)
                Else
                    stamper = PdfStamper.CreateSignature(reader, fs, "\"c, Nothing, True)
                End If

                ph = stamper.SignatureAppearance

                If SignatureReason <> "" Then ph.Reason = SignatureReason
                If SignatureContact <> "" Then ph.Contact = SignatureContact
                If SignatureLocation <> "" Then ph.Location = SignatureLocation
                If WaterMark <> "" Then
                    If My.Computer.FileSystem.FileExists(WaterMark) = False Then
                        MsgBox("The image file does not exist.", vbInformation)
                        Return False
                    End If

                    'set absolute position to absolute x,y and alter to the image width
                    Dim absX, absY As Single
                    absX = 0.0
                    absY = 0.0
                    Dim pgSize As iTextSharp.text.Rectangle
                    Dim img As iTextSharp.text.Image = Nothing
                    Dim stp As iTextSharp.text.Image = Nothing
                    Dim contx As iTextSharp.text.pdf.PdfContentByte = Nothing
                    Dim rct As iTextSharp.text.Rectangle = Nothing
                    ' The watermark is scaled to fit page 1, rotation included, and the same image
                    ' serves every page.
                    pgSize = reader.GetPageSizeWithRotation(1)
                    img = iTextSharp.text.Image.GetInstance(WaterMark)
                    img.ScaleToFit(pgSize.Width, pgSize.Height)
                    Dim leftX As Single


                    ' leftX is the absolute gap between image width and page width. An image 800
                    ' wide on a 595-wide page gives 205, and one 400 wide gives 195.
                    leftX = img.Width - pgSize.Width
                    If img.Width > pgSize.Width Then
                        leftX = img.Width - pgSize.Width
                    Else
                        leftX = pgSize.Width - img.Width
                    End If
                    img.SetAbsolutePosition(leftX - absX, 0 + absY)
                    ph.SignatureGraphic = img
                    ' UNDERLYING draws the image beneath the signature text inside the signature
                    ' box.
                    ph.SignatureGraphic.Alignment = iTextSharp.text.Image.UNDERLYING

                    ph.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription
                End If

                ph.Acro6Layers = False
                Dim rect As iTextSharp.text.Rectangle = reader.GetPageSize(1)
                Dim width As Single = rect.Width
                Dim height As Single = rect.Height
                Dim left As Single = rect.Left
                Dim right As Single = rect.Right
                Dim top As Single = rect.Top
                Dim bottom As Single = rect.Bottom
                Dim leftm As Single = 0.0 'mm to point left
                Dim bottommm As Single = 10.0 'mm to point bottom

                ' The box is 200 points wide and 25 high, anchored to page 1's width. On a
                ' 595-wide page it spans x 395 to 595 and y 10 to 35 on page pgno, with a new
                ' field name each time.
                ph.SetVisibleSignature(New iTextSharp.text.Rectangle(width - 200 - leftm, bottommm, width - 200 - leftm + Val(200), bottommm + 25), pgno, Nothing)
                ph.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)

                ' Hashing and signing use SHA-256 with the certificate's private key; a
                ' certificate without an accessible private key fails here and goes to the error
                ' handler.
                Dim externalSignature As IExternalSignature = New X509Certificate2Signature(cert, "SHA-256")


                ' Embeds a detached CMS signature with no CRL, OCSP or timestamp. Estimated size 0
                ' leaves the signature space to the library's own estimate.
                MakeSignature.SignDetached(ph, externalSignature, aParsedCertificateChain, Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)

                stamper.Close()

                stamper.Dispose()
                reader.Close()
                ' The next page is stamped from the file just written, which carries every
                ' signature added so far. This chaining is what lets page 3's revision contain
                ' those of pages 1 and 2.
                reader = New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & pgno.ToString() & ".pdf")
            Else
                ' In single mode all earlier pages are passed over, and the signature goes only
                ' onto the last page, written directly to SignedCertificate.
                If pgno = TotalpageCnt Then
                    Dim fs As FileStream = New FileStream(SignedCertificate, FileMode.Create, FileAccess.Write)
                    fsOut = fs

                    If strPasswordToSet <> "" Then

                        ' When a password argument is supplied, the stamper is created without
                        ' append mode.
                        stamper = PdfStamper.CreateSignature(reader, fs, "\"c, Nothing, False)
                    Else
                        stamper = PdfStamper.CreateSignature(reader, fs, "\"c, Nothing, True)
                    End If

                    ph = stamper.SignatureAppearance

                    If SignatureReason <> "" Then ph.Reason = SignatureReason
                    If SignatureContact <> "" Then ph.Contact = SignatureContact
                    If SignatureLocation <> "" Then ph.Location = SignatureLocation
                    If WaterMark <> "" Then
                        If My.Computer.FileSystem.FileExists(WaterMark) = False Then
                            MsgBox("The image file does not exist.", vbInformation)
                            Return False
                        End If

                        'set absolute position to absolute x,y and alter to the image width
                        Dim absX, absY As Single
                        absX = 0.0
                        absY = 0.0
                        Dim pgSize As iTextSharp.text.Rectangle
                        Dim img As iTextSharp.text.Image = Nothing
                        Dim stp As iTextSharp.text.Image = Nothing
                        Dim contx As iTextSharp.text.pdf.PdfContentByte = Nothing
                        Dim rct As iTextSharp.text.Rectangle = Nothing
                        pgSize = reader.GetPageSizeWithRotation(1)
                        img = iTextSharp.text.Image.GetInstance(WaterMark)
                        img.ScaleToFit(pgSize.Width, pgSize.Height)
                        Dim leftX As Single


                        leftX = img.Width - pgSize.Width
                        If img.Width > pgSize.Width Then
                            leftX = img.Width - pgSize.Width
                        Else
                            leftX = pgSize.Width - img.Width
                        End If

                        ph.SignatureGraphic = img
                        ph.SignatureGraphic.Alignment = iTextSharp.text.Image.UNDERLYING

                        ph.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription
                    End If
                    ph.Acro6Layers = False
                    Dim rect As iTextSharp.text.Rectangle = reader.GetPageSize(1)
                    Dim width As Single = rect.Width
                    Dim height As Single = rect.Height
                    Dim left As Single = rect.Left
                    Dim right As Single = rect.Right
                    Dim top As Single = rect.Top
                    Dim bottom As Single = rect.Bottom
                    Dim leftm As Single = 0.0 'mm to point left
                    Dim bottommm As Single = 10.0 'mm to point bottom

                    ' This uses the same 200 by 25 point box as the all-pages branch, placed on
                    ' the last page.
                    ph.SetVisibleSignature(New iTextSharp.text.Rectangle(width - 200 - leftm, bottommm, width - 200 - leftm + 200, bottommm + 25), pgno, Nothing)
                    ph.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)

                    Dim externalSignature As IExternalSignature = New X509Certificate2Signature(cert, "SHA-256")

                    MakeSignature.SignDetached(ph, externalSignature, aParsedCertificateChain, Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)


                    stamper.Close()

                    Exit For
                End If
            End If
        Next
        ' The reader is released here so the numbered files can be deleted or moved below.
        reader.Close()
        reader.Dispose()

        For pgno = 1 To TotalpageCnt
            If SignatureAllPages = True Then
                If Not pgno = TotalpageCnt Then
                    ' Intermediate numbered files are deleted. Only the one for the last page
                    ' holds every signature, e.g. out1.pdf and out2.pdf go and out3.pdf stays.
                    File.Delete(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & pgno.ToString() & ".pdf")
                End If
                If pgno = TotalpageCnt Then
                    reader1 = New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & pgno.ToString() & ".pdf")
                    Dim pdfFormFields As iTextSharp.text.pdf.AcroFields
                    pdfFormFields = reader1.AcroFields
                    lst = pdfFormFields.GetBlankSignatureNames

                    ' An existing target is deleted first because File.Move throws when the
                    ' destination already exists.
                    If My.Computer.FileSystem.FileExists(SignedCertificate) = True Then
                        My.Computer.FileSystem.DeleteFile(SignedCertificate)
                    End If
                    reader1.Close()
                    ' The fully signed last revision is renamed to the requested output name, and
                    ' the loop ends.
                    File.Move(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & pgno.ToString() & ".pdf", SignedCertificate)

                    Exit For
                End If
                If Not lst Is Nothing Then
                    For lstCnt As Integer = 0 To lst.Count - 1
                        MergeFile = lst.Item(lstCnt).ToString
                    Next


                End If

            Else
                Exit For
            End If
        Next
        ' This line is reached only when no error occurred, so Processed counts successful files.
        Processed = Processed + 1

        CreateSignatureAllPages = True
ReleaseAll:
        ' Cleanup runs after both success and failure. Resume Next lets it carry on when an object
        ' is Nothing or already closed.
        On Error Resume Next

        reader.Close()
        reader.Dispose()
        reader1.Dispose()
        stamper.Dispose()
        fsOut.Close()
ExitSub:
        Exit Function
err_Renamed:
        ' Errors are reported here and not raised, so a caller looping over files continues with
        ' the next one.
        CreateSignatureAllPages = False
        MsgBox(Err.Description, vbInformation)
        Resume ReleaseAll
    End Function

    ''' <summary>
    ''' Concatenates all pages of File1, then File2, then File3 if given, into outPdf in that order.
    ''' Any exception closes the open streams and is rethrown to the caller.
    ''' </summary>
    Public Shared Sub ExtractAndMergePdfPages(ByVal File1 As String, ByVal File2 As String, ByVal File3 As String, ByVal outPdf As String)
        Dim Sourcefile As String = String.Empty
        Dim n As Integer
        Dim reader As PdfReader = Nothing
        Dim document As iTextSharp.text.Document = Nothing
        Dim copy As PdfCopy = Nothing
        Dim page As PdfImportedPage = Nothing
        Dim outStream As FileStream = Nothing
        Try
            Sourcefile = File1
            reader = New PdfReader(Sourcefile)
            n = reader.NumberOfPages
            ' The output document is started with page 1's size of the first file, rotation
            ' included.
            document = New iTextSharp.text.Document(reader.GetPageSizeWithRotation(1))

            outStream = New FileStream(outPdf, FileMode.Create)
            ' PdfCopy imports pages as they are, so form content and layout of each source page
            ' are kept.
            copy = New PdfCopy(document, outStream)
            document.Open()
            For i As Integer = 1 To n
                page = copy.GetImportedPage(reader, i)

                copy.AddPage(page)
            Next
            reader.Close()

            Sourcefile = File2
            reader = New PdfReader(Sourcefile)
            n = reader.NumberOfPages
            ' The page size is reset from each new source before its pages are imported.
            document.SetPageSize(reader.GetPageSizeWithRotation(1))
            For i As Integer = 1 To n
                page = copy.GetImportedPage(reader, i)
                copy.AddPage(page)
            Next
            reader.Close()

            ' An empty File3 means no 12BA file was matched, and the output then has only the
            ' first two parts.
            If File3 <> "" Then
                Sourcefile = File3
                reader = New PdfReader(Sourcefile)
                n = reader.NumberOfPages
                document.SetPageSize(reader.GetPageSizeWithRotation(1))
                For i As Integer = 1 To n
                    page = copy.GetImportedPage(reader, i)
                    copy.AddPage(page)
                Next
                reader.Close()
            End If
            ' Closing the document finishes the PDF and closes the underlying output stream.
            document.Close()
        Catch ex As Exception
            ' Only the stream and the current reader are closed before rethrowing, so a partly
            ' written outPdf may remain.
            If outStream IsNot Nothing Then outStream.Close()
            If reader IsNot Nothing Then reader.Close()
            Throw ex
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Starts the external merge executable from the application folder, passing the four-digit
    ''' assessment year as its argument. Demo licences are refused first.
    ''' </summary>
    Private Sub cmdMergeUtility_Click(sender As System.Object, e As System.EventArgs) Handles cmdMergeUtility.Click

        On Error GoTo err_Renamed

        ' Both demo states, active and expired, are blocked; only other licence types reach the
        ' launch.
        If LicenseType = License_Type.DEMO_EXPIRED Or LicenseType = License_Type.DEMO_ACTIVE Then
            MsgBox("This features available with licenced version only", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Shell returns as soon as the process starts, without waiting, so the cursor is restored
        ' right away.
        Shell("""" & Application.StartupPath & "\GalreRenForm16MergeUtility.exe"" " & txtAY.Text.Substring(0, 4) & "", AppWinStyle.NormalFocus)


ExitSub:
        Me.Cursor = Cursors.Default


        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm16Traces : btnBulkExport " + vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitSub
    End Sub


    ''' <summary>
    ''' Builds the visible signature text: "Digitally signed by" with the certificate's simple name,
    ''' then a date line, then optional Reason and Location lines. A Nothing certificate gives an
    ''' empty string.
    ''' </summary>
    Public Function GetCustomSignature(cert As System.Security.Cryptography.X509Certificates.X509Certificate2, strReason As String, strLocation As String) As String
        If cert Is Nothing Then Return ""
        Dim builder As StringBuilder = New StringBuilder()
        builder.Append("Digitally signed by ")
        Dim name As String = cert.GetNameInfo(System.Security.Cryptography.X509Certificates.X509NameType.SimpleName, False)
        builder.Append(name).Append(Environment.NewLine)
        ' The time is the local clock at call time, followed by the fixed zone label in the format
        ' string, whatever the machine's time zone is.
        builder.Append("Date: ").Append(DateTime.Now.ToString("yyyy.MM.dd HH:mm:ss IST"))
        If strReason <> "" Then
            builder.Append(Environment.NewLine).Append("Reason:").Append(strReason)
        End If
        If strLocation <> "" Then
            builder.Append(Environment.NewLine).Append("Location:").Append(strLocation)

        End If
        Return builder.ToString()
    End Function

    ''' <summary>
    ''' Each hover and leave pair swaps the button background between the Image and BackgroundImage
    ''' of btnImage on the frmAssesseeIndex default instance, which gives a highlight effect.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDeleteAll_MouseHover(sender As Object, e As System.EventArgs) Handles btnDeleteAll.MouseHover
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDeleteAll_MouseLeave(sender As Object, e As System.EventArgs) Handles btnDeleteAll.MouseLeave
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDeleteSelected_MouseHover(sender As Object, e As System.EventArgs) Handles btnDeleteSelected.MouseHover
        btnDeleteSelected.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDeleteSelected_MouseLeave(sender As Object, e As System.EventArgs) Handles btnDeleteSelected.MouseLeave
        btnDeleteSelected.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnExportCertificate_MouseHover(sender As Object, e As System.EventArgs) Handles btnExportCertificate.MouseHover
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExportCertificate_MouseLeave(sender As Object, e As System.EventArgs) Handles btnExportCertificate.MouseLeave
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnFillPartBAll_MouseHover(sender As Object, e As System.EventArgs) Handles btnFillPartBAll.MouseHover
        btnFillPartBAll.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnFillPartBAll_MouseLeave(sender As Object, e As System.EventArgs) Handles btnFillPartBAll.MouseLeave
        btnFillPartBAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnFillPartBSelected_MouseHover(sender As Object, e As System.EventArgs) Handles btnFillPartBSelected.MouseHover
        btnFillPartBSelected.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnFillPartBSelected_MouseLeave(sender As Object, e As System.EventArgs) Handles btnFillPartBSelected.MouseLeave
        btnFillPartBSelected.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportFile_MouseHover(sender As Object, e As System.EventArgs) Handles btnImportFile.MouseHover
        btnImportFile.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportFile_MouseLeave(sender As Object, e As System.EventArgs) Handles btnImportFile.MouseLeave
        btnImportFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As Object, e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

End Class
