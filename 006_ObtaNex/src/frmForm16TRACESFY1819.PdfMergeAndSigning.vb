' Builds merged certificate PDFs, one per PAN, from a Part A file, a Part B file and an optional
' 12BA file. It can then sign every merged PDF with a certificate the user picks from the current
' user's store. MergeAndSignCertificate reads the three source folders into the form's file-name
' arrays and pairs each Part B file with its Part A file by PAN and assessment year. It passes
' each set to ExtractAndMergePdfPages and, when the sign checkbox is ticked, calls SignwithPFX.
' SignwithPFX picks a certificate once and calls CreateSignatureAllPages for each merged file,
' with GetCustomSignature supplying the visible text and the Processed field counting successes.
' The form also launches an external merge utility behind a licence check and swaps button images
' on hover.
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.pdf.security
Imports Org.BouncyCastle.X509.X509Certificate
Imports Org.BouncyCastle.X509
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports FarPoint.Win.Spread.Model
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Excel.ExcelTextRender
Imports System.Security

Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Merges per-PAN certificate sets into strMergeFilePath, then optionally signs them into
    ''' strSignedPath. Any error raised here, or passed up by the merge or signing calls, lands in
    ''' Err_Handler, which shows the message and skips the final success text.
    ''' </summary>
    Private Sub MergeAndSignCertificate(ByVal strPartAPath As String, ByVal strPartBPath As String,
                                        ByVal str12BAPath As String, ByVal strMergeFilePath As String,
                                        ByVal strSignedPath As String)
        Dim strTempPath As String
        On Error GoTo Err_Handler
        'This function used to Merge and Sign Form16 downloaded consolidated Certifictes
        Dim strPAN As String
        Dim strPartAFile As String
        Dim strPartB2File As String
        Dim str12BAFile As String
        Dim strPartBFile As String
        Dim strMergeFile As String
        Dim intRecord As Long
        Dim ary
        Dim strAY As String
        Dim strStatus As String
        Dim strStatusText As String
        Dim intFileCount As Long
        intRecord = 0
        ' Collects the bare names of the PDF files in the Part A folder into strPartAFileList,
        ' starting at index 0. The extension test is case-insensitive on the last three
        ' characters, and the name is the part after the final backslash.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(strPartAPath)
            If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                ary = Split(foundFile, "\")
                strPartAFileList(intRecord) = ary(ary.length - 1)
                intRecord = intRecord + 1
            End If
        Next
        intRecord = 0

        ' The Part B list is built the same way; its order drives the merge loop below, which
        ' makes one merged file for each Part B file that has a Part A partner.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(strPartBPath)
            If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                ary = Split(foundFile, "\")
                strPartBFileList(intRecord) = ary(ary.length - 1)
                intRecord = intRecord + 1
            End If
        Next

        intRecord = 0
        ' The 12BA folder is optional; with an empty path the 12BA list is not refilled and no
        ' 12BA pages are merged.
        If str12BAPath <> "" Then
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(str12BAPath)
                If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                    ary = Split(foundFile, "\")
                    strPart12BAFileList(intRecord) = ary(ary.length - 1)
                    intRecord = intRecord + 1
                End If
            Next
        End If

        strPartAFile = ""
        strPartB2File = ""
        str12BAFile = ""
        strPartBFile = ""
        strMergeFile = ""
        strPAN = ""
        ' Keeps the first four characters of the assessment year box, e.g. "2019" from "2019-20".
        strAY = txtAY.Text.Substring(0, 4)

        txtStatus.Text = txtStatus.Text & Environment.NewLine & "Merge File Status :"
        intFileCount = 0
        ' Snapshot of the status text, so each progress line below replaces the previous one
        ' instead of piling up.
        strStatusText = txtStatus.Text
        For i As Integer = 0 To strPartBFileList.Length - 1
            str12BAFile = ""
            ' The lists are read until the first empty slot, so entries must be packed from index
            ' 0.
            If strPartBFileList(i) Is Nothing Then
                Exit For
            End If
            ' Takes the 10 characters just before ".pdf" as the PAN. For "Form16_AAAAA0000A.pdf"
            ' the last 14 characters are "AAAAA0000A.pdf", and the first 10 of those are
            ' "AAAAA0000A".
            strPAN = Microsoft.VisualBasic.Right(strPartBFileList(i), 14).Substring(0, 10)
            ' Builds the expected Part A name PAN_year-nextyear. With strAY "2019", Substring(2,2)
            ' is "19" and adding 1 gives 20, so the name is "AAAAA0000A_2019-20.pdf".
            strPartAFile = strPAN & "_" & strAY & "-" & (Val(strAY.Substring(2, 2)) + 1).ToString & ".pdf"

            ' A Part B file with no matching Part A file is skipped without a message and is not
            ' counted.
            If System.IO.File.Exists(strPartAPath & "\" & strPartAFile) Then
                ' strPartB2File holds the full Part A path; it is passed as the first file, so
                ' Part A pages lead the merged document.
                strPartB2File = strPartAPath & "\" & strPartAFile
                strPartBFile = strPartBPath & "\" & strPartBFileList(i)
                ' The merged output keeps the Part B file name.
                strMergeFile = strMergeFilePath & "\" & strPartBFileList(i)
                If str12BAPath <> "" Then
                    For intRecord = 0 To strPart12BAFileList.Length - 1
                        If strPart12BAFileList(intRecord) Is Nothing Then
                            Exit For
                        End If
                        strTempPath = strPart12BAFileList(intRecord)
                        ' The first 12BA file whose name contains the PAN is used, and any later
                        ' matches are ignored.
                        If strTempPath.Contains(strPAN) Then
                            str12BAFile = str12BAPath & "\" & strTempPath
                            Exit For
                        End If
                    Next
                End If

                ' Clears the name left over from the last scanned 12BA entry, so the status line
                ' does not show a file that will not be merged.
                If str12BAFile = "" Then strTempPath = ""
                strStatus = "Merging File " & strPartAFile & ", " & strPartBFileList(i) & " , " & strTempPath & " in progress.."
                txtStatus.Text = strStatusText & Environment.NewLine & strStatus
                ' Runs synchronously; an exception from the merge goes to Err_Handler and stops
                ' the rest of the batch.
                ExtractAndMergePdfPages(strPartB2File, strPartBFile, str12BAFile, strMergeFile)
                intFileCount = intFileCount + 1
            End If

        Next
        ' The count covers only the Part B files that had a Part A partner.
        txtStatus.Text = strStatusText & Environment.NewLine & intFileCount.ToString & " Files Merged Successfully." & Environment.NewLine

        If chkDigitallySignCertificate.Checked = True Then
            ' Signs every PDF in the merge folder, not only those merged in this run; errors
            ' raised by SignwithPFX end up in Err_Handler here.
            SignwithPFX(strMergeFilePath, strSignedPath, "", "", "")
        End If
        txtStatus.Text = txtStatus.Text & Environment.NewLine & "Process completed successfully." & Environment.NewLine & "Merge Files available at " & strMergeFilePath & Environment.NewLine & "Digitally Signed Files available at " & strSignedPath

Exit_Handler:
        Exit Sub
Err_Handler:
        MsgBox(Err.Description)
        Resume Exit_Handler
    End Sub

    Private Sub SignwithPFX(Optional strMergeFilePath As String = "", Optional ByVal strSignedPath As String = "", Optional ByVal strPrinter As String = "", Optional ByVal strPrintFolder As String = "", Optional ByVal strEmailFolder As String = "")
        Dim cert As X509Certificate2 = Nothing
        On Error GoTo Err_Handler
        Dim intRecord As Integer
        Dim da As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim strStatus As String
        Dim BooleanValue As Boolean
        Dim intFileCount As Integer = 0
        Dim ary
        Dim strStatusText As String

        txtStatus.Text = txtStatus.Text & Environment.NewLine & "Signing Status: "
        strStatusText = txtStatus.Text
        Cursor = Cursors.WaitCursor
        intFileCount = 0
        ' CreateSignatureAllPages adds one to Processed for each successful file, so it is reset
        ' here to count this batch only.
        Processed = 0
        Dim store As X509Store = Nothing
        store = New X509Store(StoreLocation.CurrentUser)
        store.Open(OpenFlags.OpenExistingOnly)

        Dim ValidCerts As Boolean = True
        ' Searches the current user's personal store with the valid-only flag set, so certificates
        ' that fail validation are left out; an empty result aborts signing.
        Dim certificates As X509Certificate2Collection =
          store.Certificates.Find(X509FindType.FindByIssuerName, "", True)
        store.Close()
        If certificates.Count = 0 Then
            ' The Yes/No answer is not read; either choice leaves the method.
            MessageBox.Show("You don't have any valid digital certificate installed. Digital Signing of Certificate Failed. Checked USB Token is pluged in or not.", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

            Exit Sub
        End If

        ' cert is always Nothing at this point, so the user is prompted once per batch and the
        ' chosen certificate is used for every file.
        If cert Is Nothing Then
            Dim col As X509Certificate2Collection =
              X509Certificate2UI.SelectFromCollection(certificates,
                                                      Nothing, Nothing,
                                                      X509SelectionFlag.SingleSelection)
            If col.Count > 0 Then
                cert = col(0)
            Else
                MessageBox.Show("Certificate not found")
                Exit Sub
            End If
        End If
        intRecord = 0
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(strMergeFilePath)
            On Error GoTo Err_Handler
            If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                ary = Split(foundFile, "\")
                ' The name is stored at index intRecord, and the signed copy is written under the
                ' same name in strSignedPath.
                strMergeFileList(intRecord) = ary(ary.length - 1)

                strStatus = "Signing " & foundFile & " in progress..."
                txtStatus.Text = strStatusText & Environment.NewLine & strStatus
                ' CreateSignatureAllPages shows its own errors and returns False instead of
                ' raising, so one failed file does not stop the loop; all-pages mode is on, and no
                ' image, reason, contact or location is passed.
                BooleanValue = CreateSignatureAllPages(foundFile,
                                           strSignedPath & "\" & strMergeFileList(intRecord),
                                           "", "", "", "", True, "", cert)
                ' After a success, errors in the rest of this pass are ignored until the next pass
                ' restores the jump to Err_Handler at the top of the loop.
                If BooleanValue = True Then
                    On Error Resume Next
                End If
                intRecord = intRecord + 1
            End If
        Next
        ' Reports Processed, which counts successful signings rather than files attempted.
        txtStatus.Text = strStatusText & Environment.NewLine & Processed.ToString & " file(s) signed successfully." & Environment.NewLine
        Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        If store IsNot Nothing Then store.Close()
        ' Raised on to MergeAndSignCertificate, which shows it instead of reporting success.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Signs one PDF with cert and writes it to SignedCertificate, returning True on success and
    ''' False after showing a message. With SignatureAllPages set, each page gets its own visible
    ''' signature, added one revision at a time; otherwise a single signature goes on the last page.
    ''' </summary>
    Public Function CreateSignatureAllPages(ByVal CertificateToSign As String, ByVal SignedCertificate As String, ByVal SignatureReason As String, ByVal SignatureContact As String, ByVal SignatureLocation As String, ByVal WaterMark As String, ByVal SignatureAllPages As Boolean, Optional strPasswordToSet As String = "", Optional cert As X509Certificate2 = Nothing) As Boolean
        Dim signedPDFReader As PdfReader
        Dim signer As PdfStamper
        Dim sig As Object
        On Error GoTo Err_Handler
        Dim reader As PdfReader
        Dim appearance As PdfSignatureAppearance
        Dim fields As AcroFields
        Dim item As Integer
        Dim strFieldName As String
        Dim pagesCount As Integer
        Dim sharedi As Integer
        Dim psize As iTextSharp.text.Rectangle, x As Single, y As Single, im As iTextSharp.text.Image = Nothing
        Dim imH As iTextSharp.text.Image = Nothing
        Dim cbH As PdfContentByte = Nothing
        Dim m As iTextSharp.text.Rectangle = Nothing
        Dim vRangeX As Single, vRangeY As Single

        Dim CertificateParser As X509CertificateParser = New X509CertificateParser()
        ' The chain holds only the signer's own certificate, converted to BouncyCastle form from
        ' its DER bytes; a null cert makes this line jump to Err_Handler.
        Dim Chain As Org.BouncyCastle.X509.X509Certificate() = New Org.BouncyCastle.X509.X509Certificate() {CertificateParser.ReadCertificate(cert.RawData)}
        Dim strFileSigned1Page As String = ""
        Dim outStream As FileStream = Nothing
        Dim strPartialFile As String = ""

        reader = New PdfReader(CertificateToSign)
        pagesCount = reader.NumberOfPages
        ' In all-pages mode every pass writes a numbered file that reads the one before. For
        ' SignedCertificate "D:\Out\X.pdf" and 3 pages, the passes write X1.pdf, X2.pdf and
        ' X3.pdf.
        For sharedi = 1 To pagesCount
            If SignatureAllPages = True Then
                ' Drops the last four characters, so the output name is assumed to end in ".pdf".
                Dim newCertificate As FileStream = New FileStream(SignedCertificate.Substring(0, SignedCertificate.Length - 4) + sharedi.ToString + ".pdf", FileMode.Create,
                                              FileAccess.Write)
                outStream = newCertificate
                ' Remembered so Exit_Handler can delete a half-written file on failure.
                strPartialFile = newCertificate.Name

                If strPasswordToSet <> "" Then
                    ' Append mode adds each new signature as an incremental update, leaving the
                    ' signatures from earlier passes intact.
                    signer = PdfStamper.CreateSignature(reader, newCertificate,
                                                         CChar("\"), Nothing, True)

                Else
                    signer = PdfStamper.CreateSignature(reader, newCertificate,
                                                        CChar("\"), Nothing, True)
                End If

                appearance = signer.SignatureAppearance

                If SignatureReason <> "" Then
                    appearance.Reason = SignatureReason
                End If
                If SignatureContact <> "" Then
                    appearance.Contact = SignatureContact
                End If
                If SignatureLocation <> "" Then
                    appearance.Location = SignatureLocation
                End If


                ' An optional image path for the signature graphic; if the file is missing, the
                ' method stops and returns False.
                If WaterMark <> "" Then
                    If My.Computer.FileSystem.FileExists(WaterMark) = False Then

                        MsgBox("The image file does not exist.", vbInformation)
                        CreateSignatureAllPages = False
                        Exit Function
                    End If

                    vRangeX = 0
                    vRangeY = 0
                    psize = reader.GetPageSizeWithRotation(1)
                    im = iTextSharp.text.Image.GetInstance(WaterMark)
                    ' Shrinks the image only when it is larger than page 1 in either dimension,
                    ' keeping its aspect ratio.
                    If im.Width > psize.Width Or im.Height > psize.Height Then
                        im.ScaleToFit(psize.Width, psize.Height)
                    End If
                    ' x is the gap between the image width and the page width, with y set to 0.
                    ' For example, a 100-wide image on a 595-wide page gets x 495, which puts it
                    ' against the right edge at the bottom.
                    If im.Width > psize.Width Then
                        x = im.Width - psize.Width
                    Else
                        x = psize.Width - im.Width
                    End If

                    y = 0
                    ' place the image at the specified location

                    im.SetAbsolutePosition(x - vRangeX, y + vRangeY)
                    appearance.SignatureGraphic = im
                    ' UNDERLYING draws the image behind the description text.
                    appearance.SignatureGraphic.Alignment = iTextSharp.text.Image.UNDERLYING

                    appearance.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription
                End If

                appearance.Acro6Layers = False

                Dim rect As iTextSharp.text.Rectangle = reader.GetPageSize(1)
                Dim width1 As Single = rect.Width
                Dim Height1 As Single = rect.Height
                Dim iLeft As Single = rect.Left
                Dim iRight As Single = rect.Right
                Dim btop As Single = rect.Top
                Dim bBottom As Single = rect.Bottom

                Dim vspaceing As Single = 0
                Dim vNextline As Single = 10
                ' The signature box is 200 wide and 25 high in the bottom-right corner, sized from
                ' page 1 for every page. On a 595-wide page it spans x 395 to 595 and y 10 to 35;
                ' sharedi picks the page, and a null field name lets iText generate one.
                appearance.SetVisibleSignature(
                    New iTextSharp.text.Rectangle((width1 - 200) - vspaceing, vNextline, (
                        width1 - 200) - vspaceing + Val(200), vNextline + 25), sharedi, Nothing)

                ' Visible text comes from GetCustomSignature rather than iText's default
                ' description.
                appearance.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)

                Dim signature As IExternalSignature = New X509Certificate2Signature(cert,
                                                                                         "SHA-256")

                ' Signs a SHA-256 hash with the certificate's private key as a detached CMS
                ' signature. No CRL, OCSP or timestamp is added, and size 0 leaves the reserved
                ' space to the library's estimate.
                MakeSignature.SignDetached(appearance, signature,
                                                 Chain,
                                                 Nothing, Nothing, Nothing, 0,
                                                 CryptoStandard.CMS)

                ' Closing the stamper completes the numbered file. The reader is then reopened on
                ' that output, so the next page is signed on top of this revision.
                signer.Close()
                signer.Dispose()

                reader.Close()
                reader = New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) + sharedi.ToString + ".pdf")
            Else
                ' Without all-pages mode nothing happens until the last page, which gets the only
                ' signature, written straight to SignedCertificate.
                If sharedi = pagesCount Then

                    Dim newCertificate As FileStream = New FileStream(SignedCertificate, FileMode.Create,
                                              FileAccess.Write)
                    outStream = newCertificate
                    strPartialFile = newCertificate.Name

                    If strPasswordToSet <> "" Then
                        ' When strPasswordToSet is non-empty, append mode is off, so the file is
                        ' rewritten as a whole rather than extended.
                        signer = PdfStamper.CreateSignature(reader, newCertificate,
                                                         CChar("\"), Nothing, False)

                    Else
                        signer = PdfStamper.CreateSignature(reader, newCertificate,
                                                        CChar("\"), Nothing, True)
                    End If

                    appearance = signer.SignatureAppearance

                    If SignatureReason <> "" Then
                        appearance.Reason = SignatureReason
                    End If
                    If SignatureContact <> "" Then
                        appearance.Contact = SignatureContact
                    End If
                    If SignatureLocation <> "" Then
                        appearance.Location = SignatureLocation
                    End If


                    If WaterMark <> "" Then
                        If My.Computer.FileSystem.FileExists(WaterMark) = False Then

                            MsgBox("The image file does not exist.", vbInformation)
                            CreateSignatureAllPages = False
                            Exit Function

                        End If

                        vRangeX = 0
                        vRangeY = 0
                        psize = reader.GetPageSizeWithRotation(1)
                        im = iTextSharp.text.Image.GetInstance(WaterMark)
                        If im.Width > psize.Width Or im.Height > psize.Height Then
                            im.ScaleToFit(psize.Width, psize.Height)
                        End If
                        If im.Width > psize.Width Then
                            x = im.Width - psize.Width
                        Else
                            x = psize.Width - im.Width
                        End If

                        appearance.SignatureGraphic = im
                        appearance.SignatureGraphic.Alignment = iTextSharp.text.Image.UNDERLYING
                        appearance.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription
                    End If

                    appearance.Acro6Layers = False

                    Dim rect As iTextSharp.text.Rectangle = reader.GetPageSize(1)
                    Dim width1 As Single = rect.Width
                    Dim Height1 As Single = rect.Height
                    Dim iLeft As Single = rect.Left
                    Dim iRight As Single = rect.Right
                    Dim btop As Single = rect.Top
                    Dim bBottom As Single = rect.Bottom

                    Dim vHspaceing As Single = 0
                    Dim vNextline As Single = 10
                    appearance.SetVisibleSignature(
                        New iTextSharp.text.Rectangle((width1 - 200) - vHspaceing, vNextline, (
                            width1 - 200) - vHspaceing + 200, vNextline + 25), sharedi, Nothing)

                    appearance.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)

                    Dim signature As IExternalSignature = New X509Certificate2Signature(cert,
                                                                                             "SHA-256")

                    MakeSignature.SignDetached(appearance, signature,
                                                     Chain,
                                                     Nothing, Nothing, Nothing, 0,
                                                     CryptoStandard.CMS)

                    signer.Close()
                    ' Leaves the loop after the single signature.
                    Exit For
                End If
            End If
        Next
        ' The reader must be closed before the numbered files can be deleted or moved.
        reader.Close()
        reader.Dispose()
        ' Cleared so that a failure from here on no longer deletes the finished output.
        strPartialFile = ""

        ' Cleanup for all-pages mode deletes the intermediate files 1 to n-1. The last file, which
        ' carries every signature, is renamed to SignedCertificate.
        For sharedi = 1 To pagesCount
            If SignatureAllPages = True Then
                If sharedi <> pagesCount Then
                    File.Delete(SignedCertificate.Substring(0, SignedCertificate.Length - 4) + sharedi.ToString + ".pdf")
                End If

                If sharedi = pagesCount Then

                    signedPDFReader =
                        New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) + sharedi.ToString + ".pdf")
                    fields = signedPDFReader.AcroFields
                    sig = fields.GetBlankSignatureNames()

                    ' File.Move throws if the target exists, so any earlier copy is removed first.
                    If My.Computer.FileSystem.FileExists(SignedCertificate) = True Then
                        My.Computer.FileSystem.DeleteFile(SignedCertificate)
                    End If

                    signedPDFReader.Close()
                    System.IO.File.Move(SignedCertificate.Substring(0, SignedCertificate.Length - 4) + sharedi.ToString + ".pdf", SignedCertificate)
                End If

                If sig IsNot Nothing Then
                    For item = 0 To sig.Count - 1
                        strFieldName = sig.Item(item).ToString()
                    Next
                End If
            End If
        Next

        ' Counted only when every step above has succeeded.
        Processed = Processed + 1
        CreateSignatureAllPages = True

        ' From here errors are ignored; in single-signature mode signedPDFReader is never
        ' assigned, and the error from its Dispose is swallowed.
        On Error Resume Next

        reader.Close()  'Workaround for locked files
        reader.Dispose()
        signedPDFReader.Dispose()
        signer.Dispose()

Exit_Handler:
        ' On failure, closes the output stream and reader and deletes the file recorded in
        ' strPartialFile, so no half-signed output is left.
        If CreateSignatureAllPages = False Then
            On Error Resume Next
            If outStream IsNot Nothing Then outStream.Close()
            If reader IsNot Nothing Then reader.Close()
            If strPartialFile <> "" Then File.Delete(strPartialFile)
        End If
        Exit Function
Err_Handler:
        CreateSignatureAllPages = False
        MsgBox(Err.Description, vbInformation)
        Resume Exit_Handler
    End Function

    ''' <summary>
    ''' Copies every page of File1, then File2, then File3 if it is non-empty, into a new outPdf,
    ''' replacing any existing file. It is Shared, so it uses no form state.
    ''' </summary>
    Public Shared Sub ExtractAndMergePdfPages(ByVal File1 As String, ByVal File2 As String, ByVal File3 As String, ByVal outPdf As String) 'Save the pages of the input pdfs into one new pdf
        Dim strFilePath As String = String.Empty

        Dim TotalPage As Integer
        Dim reader As iTextSharp.text.pdf.PdfReader = Nothing
        Dim document As iTextSharp.text.Document = Nothing
        Dim copy As iTextSharp.text.pdf.PdfCopy = Nothing
        Dim importedPage As iTextSharp.text.pdf.PdfImportedPage = Nothing
        Dim outputStream As System.IO.FileStream = Nothing

        Try
            strFilePath = File1

            reader = New iTextSharp.text.pdf.PdfReader(strFilePath)
            TotalPage = reader.NumberOfPages

            ' The document starts with the size and rotation of page 1 of File1.
            document = New iTextSharp.text.Document(reader.GetPageSizeWithRotation(1))
            outputStream = New System.IO.FileStream(outPdf, System.IO.FileMode.Create)
            copy = New iTextSharp.text.pdf.PdfCopy(document, outputStream)
            document.Open()
            Dim i As Integer

            For i = 1 To TotalPage
                importedPage = copy.GetImportedPage(reader, i)
                copy.AddPage(importedPage)
            Next
            reader.Close()

            ' The same reader variable is reused for each source, and each one is closed before
            ' the next opens, so Finally only has to close the last.
            strFilePath = File2

            reader = New iTextSharp.text.pdf.PdfReader(strFilePath)
            TotalPage = reader.NumberOfPages


            ' The page size is set from the first page of each source before its pages are copied.
            document.SetPageSize(reader.GetPageSizeWithRotation(1))

            For i = 1 To TotalPage
                importedPage = copy.GetImportedPage(reader, i)
                copy.AddPage(importedPage)
            Next
            reader.Close()

            If File3 <> "" Then
                strFilePath = File3

                reader = New iTextSharp.text.pdf.PdfReader(strFilePath)
                TotalPage = reader.NumberOfPages


                document.SetPageSize(reader.GetPageSizeWithRotation(1))

                For i = 1 To TotalPage
                    importedPage = copy.GetImportedPage(reader, i)
                    copy.AddPage(importedPage)
                Next
                reader.Close()
            End If

            document.Close()
        Catch ex As Exception
            ' The exception goes back to the caller, while Finally still closes the reader and
            ' stream.
            Throw ex
        Finally
            ' Runs on success too; it closes the output stream in case document.Close did not.
            If reader IsNot Nothing Then reader.Close()
            If outputStream IsNot Nothing Then outputStream.Close()
        End Try
    End Sub

    Private Sub cmdMergeUtility_Click(sender As Object, e As EventArgs) Handles cmdMergeUtility.Click
        On Error GoTo Err_Handler
        ' Demo licences, active or expired, cannot use the utility.
        If GalreRen_TDS.LicenseType = GalreRen_TDS.License_Type.DEMO_EXPIRED Or GalreRen_TDS.LicenseType = GalreRen_TDS.License_Type.DEMO_ACTIVE Then 'CHECK WHETHER LICENSE IS VALID DEMO/PAID IF DEMO THEN DISABLE ADD AND EDIT OPTION
            MsgBox("This features available with licenced version only", vbInformation)
            Cursor = Cursors.Default
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        ' Launches the utility from the application folder, quoting its path in case it has
        ' spaces, with the four-character assessment year as the only argument. Shell returns
        ' without waiting for the utility to finish.
        Shell("""" + Application.StartupPath + "\GalreRenForm16MergeUtility.exe"" " + txtAY.Text.Substring(0, 4) + "" + "", AppWinStyle.NormalFocus)

Exit_Handler:
        Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm16TRACESFY1819 : btnBulkExport " + vbCrLf + Err.Description, vbInformation)
        Resume Exit_Handler
    End Sub

    ''' <summary>
    ''' Builds the text for the visible signature box: the signer name line, then the date line,
    ''' then optional reason and location lines. It returns empty text when there is no certificate.
    ''' </summary>
    Public Function GetCustomSignature(ByVal cert As X509Certificate2, ByVal strReason As String, ByVal strLocation As String) As String
        If cert Is Nothing Then
            Return ""
        End If

        Dim sb As New StringBuilder

        sb.Append("Digitally signed by ")

        ' SimpleName takes the subject's common name, or another subject field if there is none.
        Dim name = cert.GetNameInfo(X509NameType.SimpleName, False)

        sb.Append(name).Append(Environment.NewLine)
        ' Uses the local clock; the letters IST are not format specifiers, so they appear
        ' literally whatever the machine's time zone is.
        sb.Append("Date: ") _
          .Append(DateTime.Now.ToString("yyyy.MM.dd HH:mm:ss IST"))
        If strReason <> "" Then
            sb.Append(Environment.NewLine).Append("Reason:" + strReason)
        End If
        If strLocation <> "" Then
            sb.Append(Environment.NewLine).Append("Location:" + strLocation)
        End If

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Hover and leave handlers swap a button's background between the Image and BackgroundImage of
    ''' frmAssesseeIndex.btnImage to give a highlight effect; the same pair repeats for each button
    ''' below.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    ''' <summary>
    ''' Leaving the button restores the normal background image.
    ''' </summary>
    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDeleteAll_MouseHover(sender As Object, e As EventArgs) Handles btnDeleteAll.MouseHover
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDeleteAll_MouseLeave(sender As Object, e As EventArgs) Handles btnDeleteAll.MouseLeave
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDeleteSelected_MouseHover(sender As Object, e As EventArgs) Handles btnDeleteSelected.MouseHover
        btnDeleteSelected.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDeleteSelected_MouseLeave(sender As Object, e As EventArgs) Handles btnDeleteSelected.MouseLeave
        btnDeleteSelected.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnExportCertificate_MouseHover(sender As Object, e As EventArgs) Handles btnExportCertificate.MouseHover
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExportCertificate_MouseLeave(sender As Object, e As EventArgs) Handles btnExportCertificate.MouseLeave
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnFillPartBAll_MouseHover(sender As Object, e As EventArgs) Handles btnFillPartBAll.MouseHover
        btnFillPartBAll.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnFillPartBAll_MouseLeave(sender As Object, e As EventArgs) Handles btnFillPartBAll.MouseLeave
        btnFillPartBAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnFillPartBSelected_MouseHover(sender As Object, e As EventArgs) Handles btnFillPartBSelected.MouseHover
        btnFillPartBSelected.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnFillPartBSelected_MouseLeave(sender As Object, e As EventArgs) Handles btnFillPartBSelected.MouseLeave
        btnFillPartBSelected.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportFile_MouseHover(sender As Object, e As EventArgs) Handles btnImportFile.MouseHover
        btnImportFile.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportFile_MouseLeave(sender As Object, e As EventArgs) Handles btnImportFile.MouseLeave
        btnImportFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As Object, e As EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

End Class
