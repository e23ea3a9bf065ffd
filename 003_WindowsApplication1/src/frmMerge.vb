' Merges each person's set of PDF forms into one file and can then add visible digital signatures
' to every merged file. The browse handlers record the folders the user picks, and the create
' handler walks the Part-A PDFs. For each one it derives a ten-character key from the file name
' and looks for exactly one file containing that key in each of the other folders. It passes
' whatever it finds to ExtractAndMergePdfPages, which writes key.pdf into the output folder. When
' signing is ticked, SignwithPFX has the user pick a certificate and calls CreateSignatureAllPages
' on each merged file. That method signs page by page, chaining incremental updates, and takes its
' signature text from GetCustomSignature.
Imports System.IO
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Drawing.Drawing2D

Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports Org.BouncyCastle.Asn1.X509
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Prng
Imports Org.BouncyCastle.Pkcs
Imports Org.BouncyCastle.X509
Imports iTextSharp.text.pdf.security

Public Class frmMerge

    ''' <summary>
    ''' Each list has 50001 slots (0 to 50000). Its browse handler fills it from index 0 with bare
    ''' PDF file names. The merge itself rereads the folders from disk rather than reading these
    ''' lists.
    ''' </summary>
    Dim strPartAFileList(50000) As String, strPartBFileList(50000) As String
    Dim strPart12BAFileList(50000) As String, strPart12BBFileList(50000) As String
    ''' <summary>
    ''' strMergeFileList is filled by SignwithPFX, which reads each name back to build the signed
    ''' file's output path in the signed folder.
    ''' </summary>
    Dim strOthFileList(50000) As String, strMergeFileList(50000) As String
    ''' <summary>
    ''' Processed is reset to 0 at the start of each SignwithPFX run. It goes up by one for each
    ''' CreateSignatureAllPages call that reaches its success path, and the final status line
    ''' reports it.
    ''' </summary>
    Dim Processed As Long
    ''' <summary>
    ''' strAY is set from the first command-line argument when the form loads.
    ''' </summary>
    Public strAY As String

    ''' <summary>
    ''' Appends all pages of File1 to File5, in that order, into outPdf, replacing that file. File1
    ''' is always opened. File2 to File5 are skipped when empty.
    ''' </summary>
    Public Shared Sub ExtractAndMergePdfPages(File1 As String, File2 As String, File3 As String, File4 As String, File5 As String, outPdf As String)
        Dim fileName As String = String.Empty
        Dim pages As Integer
        Dim reader As PdfReader = Nothing
        Dim pdfDocument As Document = Nothing
        Dim writer As PdfCopy = Nothing
        Dim importedPage As PdfImportedPage = Nothing
        Dim currentPageNumber As Integer

        Try

            fileName = File1

            ' File1 is opened before the output stream is created. A missing or unreadable first
            ' file therefore throws before outPdf is touched, and the document takes its starting
            ' page size from File1's page 1, including rotation.
            reader = New PdfReader(fileName)
            pages = reader.NumberOfPages
            pdfDocument = New Document(reader.GetPageSizeWithRotation(1))

            ' FileMode.Create truncates an existing outPdf, so merging the same key again replaces
            ' the earlier result instead of appending to it.
            Dim outStream As New FileStream(outPdf, FileMode.Create)
            writer = New PdfCopy(pdfDocument, outStream)

            ' The document must be open before PdfCopy can add pages. PdfReader numbers pages from
            ' 1, so a three-page file is copied as pages 1, 2 and 3.
            pdfDocument.Open()

            For currentPageNumber = 1 To pages
                importedPage = writer.GetImportedPage(reader, currentPageNumber)
                writer.AddPage(importedPage)
            Next
            reader.Close()

            ' Under Visual Basic string comparison, Nothing equals "", so either value skips this
            ' file. The create handler passes "" for every companion it did not find.
            If File2 <> "" Then
                fileName = File2
                reader = New PdfReader(fileName)
                pages = reader.NumberOfPages
                ' Before a later file's pages are copied, the document's page size is set from
                ' that file's first page.
                pdfDocument.SetPageSize(reader.GetPageSizeWithRotation(1))
                For currentPageNumber = 1 To pages
                    importedPage = writer.GetImportedPage(reader, currentPageNumber)
                    writer.AddPage(importedPage)
                Next
                reader.Close()
            End If

            If File3 <> "" Then
                fileName = File3
                reader = New PdfReader(fileName)
                pages = reader.NumberOfPages
                pdfDocument.SetPageSize(reader.GetPageSizeWithRotation(1))
                For currentPageNumber = 1 To pages
                    importedPage = writer.GetImportedPage(reader, currentPageNumber)
                    writer.AddPage(importedPage)
                Next
                reader.Close()

            End If

            If File4 <> "" Then
                fileName = File4
                reader = New PdfReader(fileName)
                pages = reader.NumberOfPages
                pdfDocument.SetPageSize(reader.GetPageSizeWithRotation(1))
                For currentPageNumber = 1 To pages
                    importedPage = writer.GetImportedPage(reader, currentPageNumber)
                    writer.AddPage(importedPage)
                Next
                reader.Close()
            End If

            If File5 <> "" Then
                fileName = File5
                reader = New PdfReader(fileName)
                pages = reader.NumberOfPages
                pdfDocument.SetPageSize(reader.GetPageSizeWithRotation(1))
                For currentPageNumber = 1 To pages
                    importedPage = writer.GetImportedPage(reader, currentPageNumber)
                    writer.AddPage(importedPage)
                Next
                reader.Close()
            End If

            ' Closing the document also closes the PdfCopy; the served port leaves its FileStream
            ' open, so closing that completes outPdf.
            pdfDocument.Close()
            outStream.Close()
        Catch ex As System.Exception
            ' Errors reach the caller. In the create handler they land in its L1 handler, which
            ' stops the whole merge run.
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Splits on commas and drops empty pieces, so "3,,5" gives {3, 5}.
    ''' </summary>
    Private Shared Function ConvertToIntegerArray(ByVal csvNumbers As String) As Integer()
        Dim numbers As String() = csvNumbers.Split(",".ToCharArray(), _
        StringSplitOptions.RemoveEmptyEntries)
        ' With no pieces, max is -1, and New Integer(-1) {} is an empty array. An input of "" or
        ' ",," therefore returns no numbers instead of failing.
        Dim max As Integer = numbers.Length - 1
        Dim ints As Integer() = New Integer(max) {}
        For i As Integer = 0 To max
            ' Integer.Parse accepts surrounding spaces such as " 7" but throws FormatException on
            ' text like "x".
            ints(i) = Integer.Parse(numbers(i))
        Next
        Return ints
    End Function

    Private Sub frmMerge_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Index 0 of the argument array is the program path. When no argument is given, reading
        ' index 1 raises an error that Resume Next skips, which leaves strAY as Nothing.
        On Error Resume Next
        Dim sCmds As Object
        sCmds = System.Environment.GetCommandLineArgs()
        strAY = sCmds(1)

    End Sub

    Private Sub btnBrowsePartA_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowsePartA.Click
        Dim folderDlg As FolderBrowserDialog = New FolderBrowserDialog
        Dim Indexing As Long
        Dim FCnt As Long = 0

        ' Cancel leaves both the text box and the file list as they were.
        If folderDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        txtPartA.Text = folderDlg.SelectedPath
        Indexing = 0
        Dim strSplit As Object
        Dim strVC As String
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(txtPartA.Text)

            ' Compares the last three characters without regard to case, so "A.PDF" and "a.pdf"
            ' both count.
            If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                strSplit = Split(foundFile, "\")
                ' Stores the part after the last backslash. FCnt restarts at 0 on every pick, so
                ' slots past the new count still hold names from an earlier pick.
                strPartAFileList(CInt(FCnt)) = strSplit(strSplit.length - 1)
                FCnt = FCnt + 1

            End If
            Indexing = Indexing + 1
        Next

    End Sub

    ''' <summary>
    ''' Works the same way as the Part-A browse handler but fills strPartBFileList.
    ''' </summary>
    Private Sub btnBrowsePartB_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowsePartB.Click
        Dim folderDlg As FolderBrowserDialog = New FolderBrowserDialog

        If folderDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        txtPartB.Text = folderDlg.SelectedPath
        Dim Indexing As Long
        Dim FCnt As Long = 0

        Indexing = 0
        Dim strSplit As Object
        Dim strVC As String
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(txtPartB.Text)

            If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                strSplit = Split(foundFile, "\")
                strPartBFileList(CInt(FCnt)) = strSplit(strSplit.length - 1)
                FCnt = FCnt + 1

            End If
            Indexing = Indexing + 1

        Next

    End Sub


    Private Sub btnMergeFilePath_Click(sender As System.Object, e As System.EventArgs) Handles btnMergeFilePath.Click
        Dim folderDlg As FolderBrowserDialog = New FolderBrowserDialog

        If folderDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Records the output folder only; no file list is built for it.
        txtMergeForm16.Text = folderDlg.SelectedPath

    End Sub

    Private Sub btnCreateMergeForm16_Click(sender As System.Object, e As System.EventArgs) Handles btnCreateMergeForm16.Click
        Dim strPAN As String
        Dim strPANFilePartA As String
        Dim strPANFilePartB As String
        Dim strPANFile12BA As String
        Dim strPANFile12BB As String
        Dim strPANFileOthFile As String
        Dim strMergeFilePath As String

        ' Any runtime error in this handler jumps to L1, including errors rethrown by
        ' ExtractAndMergePdfPages. L1 shows the message and leaves through L0, so the remaining
        ' Part-A files are not merged and signing is skipped.
        On Error GoTo L1
        txtStatus.Text = ""
        If txtPartA.Text = "" Or txtPartB.Text = "" Or txtMergeForm16.Text = "" Then
            MsgBox("Please specify the all 3 Path properly", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Folder comparisons here are plain string equality on the text box contents.
        If txtPartA.Text = txtPartB.Text Then
            MsgBox("Part-A and Part-B File Path can not be same", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The optional folders are only checked against the others when they have been filled in.
        If txt12BAPath.Text <> "" Then
            If txt12BAPath.Text = txtPartA.Text Or txt12BAPath.Text = txtPartB.Text Then
                MsgBox("Form 12BA Path must be different than Part-A and Part-B File Path", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        If txt12BBPath.Text <> "" Then
            If txt12BBPath.Text = txtPartA.Text Or txt12BBPath.Text = txtPartB.Text Or txt12BBPath.Text = txt12BAPath.Text Then
                MsgBox("Form 12BB Path must be different than Part-A, Part-B and 12BA File Path", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        If txtOthFile.Text <> "" Then
            If txtOthFile.Text = txtPartA.Text Or txtOthFile.Text = txtPartB.Text Or txtOthFile.Text = txt12BAPath.Text Or txtOthFile.Text = txt12BBPath.Text Then
                MsgBox("Form Other File Path must be different than Part-A, Part-B, 12BB and 12BA File Path", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        Dim strPANFile As String
        Dim blnFileFound As Boolean = False
        ' Only Part-A PDFs drive the loop. A key that has companion files but no Part-A file
        ' produces no output.
        For Each strFile As String In Directory.GetFiles(txtPartA.Text, "*.pdf")
            strPANFilePartA = strFile
            strPANFile = Path.GetFileName(strFile)

            ' When the box is unchecked, the key is the first ten characters of the name:
            ' "AB12345678_PartA.pdf" gives "AB12345678". A name shorter than ten characters throws
            ' here, which ends the run through L1.
            If Not chkPartASoftware.Checked Then
                strPAN = strPANFile.Substring(0, 10)
            Else
                ' When checked, ".pdf" is removed and the last ten characters are kept:
                ' "Report_AB12345678.pdf" gives "AB12345678". Replace is case-sensitive, so
                ' "Report_AB12345678.PDF" gives "345678.PDF". Names of ten characters or fewer
                ' leave strPAN unchanged from the previous file.
                If strPANFile.Length > 10 Then
                    strPAN = strPANFile.Replace(".pdf", "")
                    strPAN = strPAN.Substring(strPAN.Length - 10)
                End If
            End If

            blnFileFound = False
            If Not String.IsNullOrEmpty(txtPartB.Text) Then
                ' A companion is used only when exactly one file matches "*key*.pdf". If the
                ' folder holds both "AB12345678.pdf" and "AB12345678_rev.pdf", neither one is
                ' merged.
                If Directory.GetFiles(txtPartB.Text, "*" & strPAN & "*.pdf").Length = 1 Then
                    blnFileFound = False
                    For Each strFile2 As String In Directory.GetFiles(txtPartB.Text, "*" & strPAN & "*.pdf")
                        strPANFilePartB = Path.GetFileName(strFile2)
                        ' Contains is case-sensitive, while the wildcard match in GetFiles is not.
                        ' A file whose key differs only in letter case is matched by the pattern
                        ' but dropped here.
                        If strPANFilePartB.Contains(strPAN) Then
                            strPANFilePartB = strFile2
                            blnFileFound = True
                            Exit For
                        End If
                    Next
                End If
            End If
            ' These path variables keep their values across loop passes. Clearing them when
            ' nothing was found keeps one person's companion file out of the next person's merge.
            If Not blnFileFound Then
                strPANFilePartB = ""
            End If

            blnFileFound = False
            If Not String.IsNullOrEmpty(txt12BAPath.Text) Then
                ' Uses the same exactly-one-match lookup against the 12BA folder.
                If Directory.GetFiles(txt12BAPath.Text, "*" & strPAN & "*.pdf").Length = 1 Then
                    blnFileFound = False
                    For Each strFile2 As String In Directory.GetFiles(txt12BAPath.Text, "*" & strPAN & "*.pdf")
                        strPANFile12BA = Path.GetFileName(strFile2)
                        If strPANFile12BA.Contains(strPAN) Then
                            strPANFile12BA = strFile2
                            blnFileFound = True
                            Exit For
                        End If
                    Next
                End If
            End If
            If Not blnFileFound Then
                strPANFile12BA = ""
            End If

            blnFileFound = False
            If Not String.IsNullOrEmpty(txt12BBPath.Text) Then
                ' Uses the same exactly-one-match lookup against the 12BB folder.
                If Directory.GetFiles(txt12BBPath.Text, "*" & strPAN & "*.pdf").Length = 1 Then
                    blnFileFound = False
                    For Each strFile2 As String In Directory.GetFiles(txt12BBPath.Text, "*" & strPAN & "*.pdf")
                        strPANFile12BB = Path.GetFileName(strFile2)
                        If strPANFile12BB.Contains(strPAN) Then
                            strPANFile12BB = strFile2
                            blnFileFound = True
                            Exit For
                        End If
                    Next
                End If
            End If
            If Not blnFileFound Then
                strPANFile12BB = ""
            End If

            blnFileFound = False
            If Not String.IsNullOrEmpty(txtOthFile.Text) Then
                ' Uses the same exactly-one-match lookup against the other-files folder.
                If Directory.GetFiles(txtOthFile.Text, "*" & strPAN & "*.pdf").Length = 1 Then
                    blnFileFound = False
                    For Each strFile2 As String In Directory.GetFiles(txtOthFile.Text, "*" & strPAN & "*.pdf")
                        strPANFileOthFile = Path.GetFileName(strFile2)
                        If strPANFileOthFile.Contains(strPAN) Then
                            strPANFileOthFile = strFile2
                            blnFileFound = True
                            Exit For
                        End If
                    Next
                End If
            End If
            If Not blnFileFound Then
                strPANFileOthFile = ""
            End If

            ' The output name is the key plus ".pdf". Two Part-A files that yield the same key
            ' write to the same output file, and the later one wins.
            strMergeFilePath = txtMergeForm16.Text & "\" & strPAN & ".pdf"

            ' A Part-A file with no companion in any folder is not copied to the output folder.
            If strPANFilePartB <> "" Or strPANFile12BA <> "" Or strPANFile12BB <> "" Or strPANFileOthFile <> "" Then
                ExtractAndMergePdfPages(strPANFilePartA, strPANFilePartB, strPANFile12BA, strPANFile12BB, strPANFileOthFile, strMergeFilePath)
            End If
        Next
        ' Reached only when every merge in the loop has finished without an error.
        MsgBox("Form 16 Merge Successfully")

        ' Signing runs once, after all merges, over the whole output folder. The signed folder
        ' path is passed as typed.
        If chkDigitallySign.Checked Then
            SignwithPFX(txtMergeForm16.Text, txtSignedPath.Text)
        End If
L0:
        Exit Sub
L1:
        MsgBox(Err.Description)
        Resume L0
    End Sub

    Private Sub SignwithPFX(Optional strMergeFilePath As String = "", Optional strSignedPath As String = "", Optional strPrinter As String = "", Optional strPrintFolder As String = "", Optional strEmailFolder As String = "")
        Dim cert As System.Security.Cryptography.X509Certificates.X509Certificate2
        On Error GoTo L0
        ' strMessage keeps the status text up to this point. Each progress line below then
        ' replaces the previous one instead of piling up.
        txtStatus.Text = txtStatus.Text & Environment.NewLine & "Signing Status: "
        Dim tmpstr As String
        Dim strMessage As String
        strMessage = txtStatus.Text

        Me.Cursor = Cursors.WaitCursor
        Dim adp As New OleDb.OleDbDataAdapter()
        Dim ds As New DataSet()
        Dim oSig As Boolean
        Dim r As Integer = 0 'Result
        r = 0
        ' Resetting here makes the final count cover this run only.
        Processed = 0

        Dim store As X509Store = Nothing
        store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
        ' OpenExistingOnly opens the current user's personal store without creating it.
        store.Open(OpenFlags.OpenExistingOnly)

        Dim bSearch As Boolean = True
        ' The third argument, True, limits the results to certificates that pass validation.
        Dim dialogCerts As X509Certificate2Collection = store.Certificates.Find(X509FindType.FindByIssuerName, "", True)

        If dialogCerts.Count = 0 Then
            ' The Yes or No answer is not read, and the handler exits without signing anything.
            MessageBox.Show("You don't have any valid digital certificate installed. Digital Signing of Certificate Failed. Checked USB Token is pluged in or not.", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            Exit Sub
        Else
            If cert Is Nothing Then
                ' Shows the Windows certificate picker in single-selection mode. Cancelling
                ' returns an empty collection.
                Dim col As X509Certificate2Collection = X509Certificate2UI.SelectFromCollection(dialogCerts, Nothing, Nothing, X509SelectionFlag.SingleSelection)
                If col.Count > 0 Then
                    ' Use the certificate
                    cert = col(0)
                Else
                    ' You cancelled - the dialog returns an empty collection
                    MessageBox.Show("Certificate not found")
                    Exit Sub
                End If
            End If
        End If

        Dim FCntFile As Integer = 0
        ' Every file in the output folder is considered, including files left there by earlier
        ' runs.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(strMergeFilePath)
            ' The L0 handler is re-armed at the start of each file because a successful signing
            ' switches error handling to Resume Next below.
            On Error GoTo L0

            If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                Dim strSplit As Object = Split(foundFile, Path.DirectorySeparatorChar)
                ' The bare file name is reused as the signed file's name inside the signed folder.
                strMergeFileList(FCntFile) = strSplit(strSplit.length - 1)

                tmpstr = "Signing " & foundFile & " in progress..."
                txtStatus.Text = strMessage & Environment.NewLine & tmpstr

                ' Passing True asks for one signature on every page. The empty watermark and
                ' password skip those options. On its own errors the function shows a message and
                ' returns False, and the loop moves on to the next file.
                oSig = CreateSignatureAllPages(foundFile, strSignedPath & "\" & strMergeFileList(FCntFile), "Form 16 signed in TPCal", "GalreRenCal", "GalreRen", "", True, "", cert)

                If oSig = True Then
                    ' After a success, errors up to the next file's re-arm, or in the closing
                    ' lines after the loop, are skipped instead of ending the run.
                    On Error Resume Next
                End If

                FCntFile = FCntFile + 1
            End If
        Next

        ' The count shows how many files reached CreateSignatureAllPages' success path, not how
        ' many were attempted.
        txtStatus.Text = strMessage & Environment.NewLine & Processed.ToString & " file(s) signed successfully." & Environment.NewLine
        Me.Cursor = Cursors.Default
        Exit Sub
' An error outside CreateSignatureAllPages, such as in the store or the folder listing, ends the
' whole run with a message.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' End stops the process immediately without raising the form's closing events or running
    ''' Dispose.
    ''' </summary>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        End
    End Sub

    Private Sub btnUserGuide_Click(sender As System.Object, e As System.EventArgs) Handles btnUserGuide.Click
        ' Starts the browser from its fixed install path in a maximized, focused window, passing
        ' the guide's address as its argument. Shell does not wait for the browser to exit.
        Shell("C:\Program Files\Internet Explorer\iexplore.exe http://www.vendor.example/updates/Form16MergeUserGuide.pdf", vbMaximizedFocus)
    End Sub

    ''' <summary>
    ''' Works the same way as the Part-A browse handler but fills strPart12BAFileList.
    ''' </summary>
    Private Sub btnBrowse12BA_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowse12BA.Click
        Dim folderDlg As FolderBrowserDialog = New FolderBrowserDialog
        Dim Indexing As Long
        Dim FCnt As Long = 0

        If folderDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        txt12BAPath.Text = folderDlg.SelectedPath
        Indexing = 0
        Dim strSplit As Object
        Dim strVC As String
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(txt12BAPath.Text)

            If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                strSplit = Split(foundFile, "\")
                strPart12BAFileList(CInt(FCnt)) = strSplit(strSplit.length - 1)
                FCnt = FCnt + 1

            End If
            Indexing = Indexing + 1

        Next

    End Sub

    ''' <summary>
    ''' Works the same way as the Part-A browse handler but fills strPart12BBFileList.
    ''' </summary>
    Private Sub btnBrowse12BB_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowse12BB.Click
        Dim folderDlg As FolderBrowserDialog = New FolderBrowserDialog
        Dim Indexing As Long
        Dim FCnt As Long = 0

        If folderDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        txt12BBPath.Text = folderDlg.SelectedPath
        Indexing = 0
        Dim strSplit As Object
        Dim strVC As String
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(txt12BBPath.Text)

            If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                strSplit = Split(foundFile, "\")
                strPart12BBFileList(CInt(FCnt)) = strSplit(strSplit.length - 1)
                FCnt = FCnt + 1

            End If
            Indexing = Indexing + 1

        Next

    End Sub

    ''' <summary>
    ''' Works the same way as the Part-A browse handler but fills strOthFileList.
    ''' </summary>
    Private Sub btnOthFile_Click(sender As System.Object, e As System.EventArgs) Handles btnOthFile.Click
        Dim folderDlg As FolderBrowserDialog = New FolderBrowserDialog
        Dim Indexing As Long
        Dim FCnt As Long = 0

        If folderDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        txtOthFile.Text = folderDlg.SelectedPath
        Indexing = 0
        Dim strSplit As Object
        Dim strVC As String
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(txtOthFile.Text)

            If UCase(Microsoft.VisualBasic.Right(foundFile, 3)) = UCase("pdf") Then
                strSplit = Split(foundFile, "\")
                strOthFileList(CInt(FCnt)) = strSplit(strSplit.length - 1)
                FCnt = FCnt + 1

            End If
            Indexing = Indexing + 1

        Next

    End Sub

    ''' <summary>
    ''' Signs the PDF at CertificateToSign and writes it to SignedCertificate. It returns True and
    ''' increments Processed on success. On any error it shows the message and returns False.
    ''' </summary>
    Public Function CreateSignatureAllPages(ByVal CertificateToSign As String, ByVal SignedCertificate As String, ByVal SignatureReason As String, ByVal SignatureContact As String, ByVal SignatureLocation As String, ByVal WaterMark As String, ByVal SignatureAllPages As Boolean, Optional ByVal strPasswordToSet As String = "", Optional cert As X509Certificate2 = Nothing) As Boolean
        Dim pdfInputReader As PdfReader
        Dim stamper As PdfStamper
        Dim names As Object

        On Error GoTo L1

        'transfer cert to chainCertificates
        Dim obC As New Org.BouncyCastle.X509.X509CertificateParser()
        ' Builds a one-element chain from the certificate's raw bytes, with no intermediate
        ' certificates. If cert is Nothing, this line throws and the function returns False
        ' through L1.
        Dim chainCertificates As Org.BouncyCastle.X509.X509Certificate() = New Org.BouncyCastle.X509.X509Certificate() {obC.ReadCertificate(cert.RawData)}

        Dim logText As String = ""
        ' the document to sign
        Dim readerToSign As New PdfReader(CertificateToSign)
        Dim numberOfPages As Integer = readerToSign.NumberOfPages

        For page As Integer = 1 To numberOfPages
            If SignatureAllPages = True Then
                ' the output pdf
                Dim MakeFile As New System.IO.FileStream(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & page.ToString & ".pdf", System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
                ' open the stamper
                If strPasswordToSet <> "" Then
                    ' The final True selects append mode, which adds each signature as an
                    ' incremental update so the signatures already in the chained file stay
                    ' intact. A Nothing temp file keeps the work in memory.
                    stamper = PdfStamper.CreateSignature(readerToSign, MakeFile, "\"c, vbNullString, True)
                Else
                    stamper = PdfStamper.CreateSignature(readerToSign, MakeFile, "\"c, vbNullString, True)
                End If

                ' the appearance
                Dim appearance As PdfSignatureAppearance = stamper.SignatureAppearance

                ' the signature properties
                If SignatureReason <> "" Then appearance.Reason = SignatureReason
                ' An empty reason, contact or location leaves that property unset.
                If SignatureContact <> "" Then appearance.Contact = SignatureContact
                If SignatureLocation <> "" Then appearance.Location = SignatureLocation

                If WaterMark <> "" Then

                    ' A missing watermark image stops signing of this file with False.
                    If My.Computer.FileSystem.FileExists(WaterMark) = False Then

                        MsgBox("The image file does not exist.", MsgBoxStyle.Information)
                        Return False
                    End If

                    Dim ImgWatermark As iTextSharp.text.Image = Nothing
                    Dim csSign As PdfContentByte = Nothing
                    Dim psizeSign As iTextSharp.text.Rectangle = Nothing

                    Dim x, y As Single
                    x = 0
                    y = 0

                    ' Page 1's size is used for the watermark on every page.
                    psizeSign = readerToSign.GetPageSizeWithRotation(1)
                    ImgWatermark = iTextSharp.text.Image.GetInstance(WaterMark)
                    ' ScaleToFit keeps the aspect ratio and runs only when the image is wider or
                    ' taller than the page.
                    If (ImgWatermark.Width > psizeSign.Width Or ImgWatermark.Height > psizeSign.Height) Then
                        ImgWatermark.ScaleToFit(psizeSign.Width, psizeSign.Height)
                    End If


                    Dim xPosition, yPosition As Single
                    ' xPosition is the gap between the image and page widths. A 200-wide image on
                    ' a 595-wide page gives 395, which puts the image against the right edge.
                    If ImgWatermark.Width > psizeSign.Width Then
                        xPosition = ImgWatermark.Width - psizeSign.Width
                    Else
                        xPosition = psizeSign.Width - ImgWatermark.Width
                    End If

                    yPosition = 0
                    ' x and y stay 0, so the image sits at (xPosition, 0).
                    ImgWatermark.SetAbsolutePosition(xPosition - x, yPosition + y)

                    appearance.SignatureGraphic = ImgWatermark
                    ' UNDERLYING draws the image beneath the description text.
                    appearance.SignatureGraphic.Alignment = iTextSharp.text.Image.UNDERLYING
                    appearance.Render = iTextSharp.text.pdf.PdfSignatureAppearance.SignatureRender.GraphicAndDescription

                End If

                appearance.Acro6Layers = False

                ' Page 1's size is used to place the signature box on every page.
                Dim pSize As iTextSharp.text.Rectangle = readerToSign.GetPageSize(1)

                Dim PageWidth As Single
                Dim PageHeigth As Single

                PageWidth = pSize.Width
                PageHeigth = pSize.Height

                Dim Pg_Left As Single
                Dim Pg_Right As Single
                Dim Pg_Top As Single
                Dim Pg_Bottom As Single

                Pg_Left = pSize.Left
                Pg_Right = pSize.Right
                Pg_Top = pSize.Top
                Pg_Bottom = pSize.Bottom

                Dim xWidthSign As Single
                Dim yWidthSign As Single


                xWidthSign = 0
                yWidthSign = 10
                ' The box is 200 wide and 25 high, running from PageWidth - 200 to PageWidth and
                ' from 10 to 35 above the bottom. On a 595-wide page that is x 395 to 595. A
                ' Nothing field name lets the library generate one for each page.
                appearance.SetVisibleSignature(
                    New iTextSharp.text.Rectangle(PageWidth - 200.0F - xWidthSign, yWidthSign,
                                                                                    PageWidth - 200.0F - xWidthSign + Val(200),
                                                                                  (yWidthSign + 25.0F)), page, Nothing)

                ' Replaces the library's default description with the signer's name, the time and
                ' the optional reason and location.
                appearance.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)

                ' Signs with the certificate's private key using SHA-256. A certificate without an
                ' accessible private key throws and ends in L1.
                Dim externalSignature As IExternalSignature = New X509Certificate2Signature(cert, "SHA-256")
                ' Produces a detached CMS signature with no CRL, OCSP or timestamp. The size
                ' estimate of 0 lets the library use its default.
                MakeSignature.SignDetached(
                    appearance, externalSignature, chainCertificates,
                    Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)

                ' The stamper is closed first to finish the signed bytes, then the stream and the
                ' old reader.
                stamper.Close()
                stamper.Dispose()
                MakeFile.Close() ' the served port's signing leaves the output stream open
                readerToSign.Close()
                ' Chains to the next page. For three pages, X1 carries page 1's signature, X2 adds
                ' page 2's, and X3 holds all three.
                readerToSign = New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & page.ToString & ".pdf")
            Else
                ' Outside the all-pages mode, only the last page is signed, once, straight into
                ' SignedCertificate.
                If page = numberOfPages Then
                    ' the output pdf
                    Dim MakeFile As New System.IO.FileStream(SignedCertificate, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
                    ' open the stamper
                    If strPasswordToSet <> "" Then
                        ' With a password given, append mode is off and the signed file is written
                        ' out whole.
                        stamper = PdfStamper.CreateSignature(readerToSign, MakeFile, "\"c, vbNullString, False)
                    Else
                        stamper = PdfStamper.CreateSignature(readerToSign, MakeFile, "\"c, vbNullString, True)
                    End If

                    ' the appearance
                    Dim appearance As PdfSignatureAppearance = stamper.SignatureAppearance

                    ' the signature properties
                    If SignatureReason <> "" Then appearance.Reason = SignatureReason
                    If SignatureContact <> "" Then appearance.Contact = SignatureContact
                    If SignatureLocation <> "" Then appearance.Location = SignatureLocation

                    If WaterMark <> "" Then

                        If My.Computer.FileSystem.FileExists(WaterMark) = False Then

                            MsgBox("The image file does not exist.", MsgBoxStyle.Information)
                            Return False
                        End If

                        Dim ImgWatermark As iTextSharp.text.Image = Nothing
                        Dim csSign As PdfContentByte = Nothing
                        Dim psizeSign As iTextSharp.text.Rectangle = Nothing

                        Dim x, y As Single
                        x = 0
                        y = 0

                        psizeSign = readerToSign.GetPageSizeWithRotation(1)
                        ImgWatermark = iTextSharp.text.Image.GetInstance(WaterMark)
                        If (ImgWatermark.Width > psizeSign.Width Or ImgWatermark.Height > psizeSign.Height) Then
                            ImgWatermark.ScaleToFit(psizeSign.Width, psizeSign.Height)
                        End If


                        Dim xPosition, yPosition As Single
                        If ImgWatermark.Width > psizeSign.Width Then
                            xPosition = ImgWatermark.Width - psizeSign.Width
                        Else
                            xPosition = psizeSign.Width - ImgWatermark.Width
                        End If


                        appearance.SignatureGraphic = ImgWatermark
                        appearance.SignatureGraphic.Alignment = iTextSharp.text.Image.UNDERLYING
                        appearance.Render = iTextSharp.text.pdf.PdfSignatureAppearance.SignatureRender.GraphicAndDescription

                    End If

                    appearance.Acro6Layers = False

                    Dim pSize As iTextSharp.text.Rectangle = readerToSign.GetPageSize(1)

                    Dim PageWidth As Single
                    Dim PageHeigth As Single

                    PageWidth = pSize.Width
                    PageHeigth = pSize.Height
                    Dim Pg_Left As Single
                    Dim Pg_Right As Single
                    Dim Pg_Top As Single
                    Dim Pg_Bottom As Single

                    Pg_Left = pSize.Left
                    Pg_Right = pSize.Right
                    Pg_Top = pSize.Top
                    Pg_Bottom = pSize.Bottom

                    Dim xWidthSign As Single
                    Dim yWidthSign As Single


                    xWidthSign = 0
                    yWidthSign = 10
                    ' Uses the same 200 by 25 box at the bottom right as the all-pages branch.
                    appearance.SetVisibleSignature(New iTextSharp.text.Rectangle(pSize.Width - 200.0F - xWidthSign,
                                                 yWidthSign,
                                            pSize.Width - 200.0F - xWidthSign + 200.0F,
                                           (yWidthSign + 25.0F)), page, Nothing)

                    appearance.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)
                    Dim externalSignature As IExternalSignature = New X509Certificate2Signature(cert, "SHA-256")
                    MakeSignature.SignDetached(appearance, externalSignature, chainCertificates, Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)

                    stamper.Close()
                    MakeFile.Close()
                    ' Stops after the single signature because no later page needs work.
                    Exit For
                End If
            End If
        Next
        ' This reader is on the last per-page file, and it must be closed before that file can be
        ' moved.
        readerToSign.Close()
        readerToSign.Dispose()

        For page As Integer = 1 To numberOfPages

            If SignatureAllPages = True Then
                If page <> numberOfPages Then
                    ' Intermediate per-page files are deleted. For three pages, X1 and X2 go and
                    ' X3 is kept.
                    File.Delete(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & page.ToString & ".pdf")
                End If
                If page = numberOfPages Then
                    ' Reads the blank signature field names from the final file, then closes it
                    ' before the move.
                    pdfInputReader = New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & page.ToString & ".pdf")
                    Dim af As AcroFields = pdfInputReader.AcroFields
                    names = af.GetBlankSignatureNames()

                    'Delete destination file if it exists
                    If My.Computer.FileSystem.FileExists(SignedCertificate) Then
                        My.Computer.FileSystem.DeleteFile(SignedCertificate)
                    End If

                    pdfInputReader.Close()
                    ' The last per-page file becomes the signed output under the requested name.
                    System.IO.File.Move((SignedCertificate.Substring(0, SignedCertificate.Length - 4) & page.ToString & ".pdf"), SignedCertificate)

                End If

                If Not names Is Nothing Then
                    For k As Integer = 0 To names.Count - 1
                        Dim name As String = names.Item(k).ToString()
                    Next
                End If

            Else
                If page = numberOfPages Then
                End If
            End If
        Next

        ' Processed grows only when the whole sequence, including the rename, completed.
        Processed += 1
        CreateSignatureAllPages = True
        ' readerToSign is already closed and pdfInputReader may never have been opened. Resume
        ' Next stops these cleanup calls from sending a success down the L1 failure path.
        On Error Resume Next
        readerToSign.Close()
        readerToSign.Dispose()
        pdfInputReader.Dispose()
        stamper.Dispose()
L0:
        Exit Function
L1:
        ' Resume L0 clears the error state and leaves the function with False after the message.
        CreateSignatureAllPages = False
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Function
    Public Function GetCustomSignature(cert As X509Certificate2, strReason As String, strLocation As String) As String
        ' With no certificate, the text is empty and the library's appearance shows no custom
        ' description.
        If (cert Is Nothing) Then
            Return ""
        End If


        Dim builder As StringBuilder = New StringBuilder()
        builder.Append("Digitally signed by ")

        ' Takes the simple name from the certificate's subject; False selects the subject rather
        ' than the issuer.
        Dim name As String = cert.GetNameInfo(X509NameType.SimpleName, False)
        builder.Append(name).Append(System.Environment.NewLine)


        ' The letters IST are not format specifiers, so they appear as typed whatever the
        ' machine's time zone is. The time is the local clock when the text is built.
        builder.Append("Date: ").Append(DateTime.Now.ToString("yyyy.MM.dd HH:mm:ss IST"))
        ' The reason and location lines are added only when non-empty, with no space after the
        ' colon.
        If strReason <> "" Then
            builder.Append(System.Environment.NewLine).Append("Reason:").Append(strReason)
        End If
        If strLocation <> "" Then
            builder.Append(System.Environment.NewLine).Append("Location:").Append(strLocation)
        End If

        Return builder.ToString()

    End Function

    Private Sub chkDigitallySign_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDigitallySign.CheckedChanged
        If chkDigitallySign.Checked Then
            ' The ampersand makes Alt+M trigger the button in both captions.
            btnCreateMergeForm16.Text = "Create &Merge Form 16 with Digitally Sign"
            ' This only warns. The box stays checked, and the merge handler still passes the path
            ' as typed.
            If Not Directory.Exists(txtSignedPath.Text) Then
                MsgBox("Please Enter Degitally signed path", MsgBoxStyle.Information)
            End If
        Else
            btnCreateMergeForm16.Text = "Create &Merge Form 16"
        End If
    End Sub

    Private Sub btnDigitallySignFilePath_Click(sender As System.Object, e As System.EventArgs) Handles btnDigitallySignFilePath.Click
        Dim folderDlg As FolderBrowserDialog = New FolderBrowserDialog

        If folderDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Sets the folder that receives the signed copies, which keep their merged file names.
        txtSignedPath.Text = folderDlg.SelectedPath

    End Sub

End Class
