' Exports Form 16 certificates from a Crystal Reports template, one PDF per certificate. It can
' then sign every PDF in the export folder with a certificate the user picks from their own store.
' cmdBulkExport_Click walks the certificate list, renders and writes each PDF, then calls
' SignwithPFX. SignwithPFX chooses the signing certificate and passes each file to
' CreateSignatureAllPages, which stamps a visible signature whose text comes from
' GetCustomSignature. SignwithPFX zeroes the shared Processed counter and each successful signing
' adds one, so its final value is the count the user sees; the rest of the file handles mode
' toggles and button hover images.
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security.Cryptography.X509Certificates
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports iTextSharp.text.pdf.security
Imports Org.BouncyCastle.X509

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports one PDF per entry in cboCertificateList, starting at the selected entry when
    ''' chkStartCertificate is ticked and at the first entry otherwise. Any error jumps to
    ''' Err_Handler, which disposes the current report and ends the batch; files already written
    ''' stay in place.
    ''' </summary>
    Private Sub cmdBulkExport_Click(sender As Object, e As EventArgs) Handles cmdBulkExport.Click
        On Error GoTo Err_Handler
        Dim stPath As String
        Dim iCounter As Long

        Cursor = Cursors.WaitCursor

        ' Demo licences, active or expired, never reach the export, and the wait cursor set above
        ' is restored before leaving.
        If LicenseType = License_Type.DEMO_EXPIRED Or LicenseType = License_Type.DEMO_ACTIVE Then
            MsgBox("Bulk Export Facility available with licenced version of e-TDS Professional and e-TDS Corporate only", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' A full licence is further limited to the Corporate and Professional products; licence
        ' types other than demo and LIC_VERSION skip this check.
        If LicenseType = License_Type.LIC_VERSION Then
            If LicenseProduct <> License_Product.ETDS_CORPORATE And LicenseProduct <> License_Product.ETDS_PROFESSIONAL Then
                MsgBox("Bulk Export Facility available with ETDS Professional and ETDS Corporate Version only", MsgBoxStyle.Information)
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        ' The export folder must already exist, because nothing here creates it.
        If Not Directory.Exists(txtPath.Text) Then
            MsgBox("Path does not exists. Please give correct Path", MsgBoxStyle.Critical)
            GoTo ExitProc
        End If
        chkSelectedRecord.Checked = True
        If chkStartCertificate.Checked And cboCertificateList.SelectedIndex >= 0 Then
            iCounter = cboCertificateList.SelectedIndex
        Else
            iCounter = 0
        End If
        ' Each pass changes SelectedIndex, and the text boxes used for the file name are read as
        ' they stand after that selection.
        For iCounter = iCounter To cboCertificateList.Items.Count - 1
            cboCertificateList.SelectedIndex = iCounter


            ' Edited margins are saved on the first pass only, because clearing the flag makes
            ' later passes skip the save.
            If blnMarginChange = True Then
                AddUpdateMargin("Form16", Val(txtLeft.Text), Val(txtTop.Text))
                blnMarginChange = False
            End If

            ' Each certificate gets a freshly loaded report from the Reports folder beside the
            ' executable, and the previous one is disposed first so only one report is open at a
            ' time.
            If ReportToView IsNot Nothing Then ReportToView.Dispose()
            ReportToView = Nothing
            ReportToView = New ReportDocument
            ReportToView.Load(Application.StartupPath & "\Reports\Form16.rpt", OpenReportMethod.OpenReportByDefault)

            Populate16Traces()
            ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
            ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
            Dim objPageMargins As PageMargins
            ' Margins are scaled at 56.7 twips per millimetre, so 10 becomes 567; Val returns 0
            ' for non-numeric text, which gives no margin.
            objPageMargins.leftMargin = (Val(txtLeft.Text) * 56.7)
            objPageMargins.topMargin = (Val(txtTop.Text) * 56.7)
            ReportToView.PrintOptions.ApplyPageMargins(objPageMargins)

            ' Characters that cannot appear in a file name are turned into spaces before
            ' ReplaceSpecialCharacter runs, so "12/3 - A (B) - X" becomes "12 3 - A  B  - X".
            stPath = txtCertificateNo.Text & " - " & txtEmployeeName.Text & " - " & txtEmployeePAN.Text
            stPath = Replace(stPath, "(", " ", , , 0)
            stPath = Replace(stPath, "*", " ", , , 0)
            stPath = Replace(stPath, "/", " ", , , 0)
            stPath = Replace(stPath, "'", " ", , , 0)
            stPath = Replace(stPath, ")", " ", , , 0)
            stPath = Replace(stPath, ":", " ", , , 0)
            stPath = Replace(stPath, "\", " ", , , 0)

            stPath = ReplaceSpecialCharacter(stPath)

            ' The report is disposed right after export, so each pass ends with ReportToView set
            ' to Nothing.
            ReportToView.ExportToDisk(ExportFormatType.PortableDocFormat, txtPath.Text & "\" & stPath & ".pdf")
            ReportToView.Dispose()
            ReportToView = Nothing

        Next iCounter
        ' Signing is offered once for the whole folder. Answering Yes hands over to SignwithPFX,
        ' which takes every PDF in txtPath, including files that were there before this export.
        If MsgBox("Certificate Exported Successfully at " & txtPath.Text & Environment.NewLine & "Do you want to Digitally Sign the Certificate PDF File? (make sure USB Token is plugged in)", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            SignwithPFX()
        End If
ExitProc:
        Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        If ReportToView IsNot Nothing Then
            ReportToView.Dispose()
            ReportToView = Nothing
        End If
        MsgBox("Error at frmForm16 : btnBulkExport " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub
    ''' <summary>
    ''' Signs every .pdf directly inside txtPath into a SignedForm16 subfolder, with all-pages
    ''' signing on and one certificate chosen by the user. Processed is zeroed here and counts the
    ''' files that signing reports as successful.
    ''' </summary>
    Private Sub SignwithPFX()
        On Error GoTo Err_Handler

        Cursor = Cursors.WaitCursor

        Dim dadExisting As OleDbDataAdapter = New OleDbDataAdapter()
        Dim dsExisting As DataSet = New DataSet()
        Dim objCertificatePFX As X509Certificate2
        Dim iCounter As Integer = 0
        iCounter = 0
        Processed = 0

        Dim strDestinationPath As String = txtPath.Text & "\SignedForm16"

        ' GetFiles below lists only the top level of txtPath, so signed copies in this subfolder
        ' are never read back as input.
        If Not Directory.Exists(strDestinationPath) Then
            Directory.CreateDirectory(strDestinationPath)
        End If

        Dim pfxstore As X509Store = Nothing
        ' Without a store name the constructor opens the personal store, and OpenExistingOnly
        ' fails instead of creating a missing store; that failure is caught by Err_Handler.
        pfxstore = New X509Store(StoreLocation.CurrentUser)
        pfxstore.Open(OpenFlags.OpenExistingOnly)
        Dim useKIwrapper As Boolean = True
        ' The final True makes Find return only certificates that pass chain validation, and the
        ' store is closed once the collection is taken.
        Dim certs As X509Certificate2Collection = pfxstore.Certificates.Find(X509FindType.FindByIssuerName, "", True) 'Look for valid certificates only
        pfxstore.Close()

        If certs.Count = 0 Then
            Windows.Forms.MessageBox.Show("You don't have any valid digital certificate installed. Digital Signing of Certificate Failed. Checked USB Token is pluged in or not.", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            Exit Sub
        End If

        If objCertificatePFX Is Nothing Then
            ' The standard picker allows a single choice, and cancelling it returns an empty
            ' collection that ends the method.
            Dim x509cs As X509Certificate2Collection = X509Certificate2UI.SelectFromCollection(certs, Nothing, Nothing, X509SelectionFlag.SingleSelection)
            If x509cs.Count > 0 Then
                objCertificatePFX = x509cs(0)
            Else
                Windows.Forms.MessageBox.Show("Certificate not found")
                Exit Sub
            End If
        End If

        ' txtFiles keeps the bare name of each PDF in the order found, and the signed copy reuses
        ' that name, so input and output names match.
        Dim txtFiles(50000) As String
        Dim intIndex As Integer = 0

        intIndex = 0
        Processed = 0

        For Each foundFile As String In My.Computer.FileSystem.GetFiles _
        (txtPath.Text)

            On Error GoTo Err_Handler
            ' Matching uses the last three characters without regard to case, so "a.PDF" and
            ' "b.pdf" are both signed.
            If UCase(Strings.Right(foundFile, 3)) = UCase("pdf") Then
                Dim ListData = Split(foundFile, "\")
                txtFiles(intIndex) = ListData(ListData.length - 1)
                ' Reason, contact, location and watermark are passed empty, so the box shows only
                ' the signer and the date. Success is counted inside the function through
                ' Processed.
                If CreateSignatureAllPages(foundFile, strDestinationPath & "\" & txtFiles(intIndex), "", "", "", "", True, , objCertificatePFX) Then

                End If

                intIndex = intIndex + 1
            End If
        Next
        ' Processed counts successes only, so it can be lower than the number of PDFs found.
        MsgBox(Processed.ToString & " file(s) signed successfully." & Environment.NewLine & "Signed Certificates available at " & strDestinationPath, MsgBoxStyle.OkOnly)
CleanEnd:
        Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Signs one PDF with a visible box in the bottom-right corner. With SignatureAllPages True,
    ''' page 1 is signed into a numbered temporary file, which is reopened to sign page 2, and so
    ''' on; the last temporary file becomes SignedCertificate. With it False, only the last page is
    ''' signed, directly into SignedCertificate. If cert is Nothing its first use fails, and the
    ''' function returns False through Err_Handler.
    ''' </summary>
    Function CreateSignatureAllPages(ByVal CertificateToSign As String, ByVal SignedCertificate As String, _
                  ByVal SignatureReason As String, ByVal SignatureContact As String,  _
                  ByVal SignatureLocation As String, ByVal WaterMark As String, _
                  ByVal SignatureAllPages As Boolean _
                  , Optional ByVal strPasswordToSet As String = "", Optional ByVal cert As X509Certificate2 = Nothing) As Boolean

        On Error GoTo Err_Handler
        Dim objPdfRdr As PdfReader
        Dim objPdfStm As PdfStamper
        Dim objParser As X509CertificateParser = New X509CertificateParser()
        Dim iChain(0) As Org.BouncyCastle.X509.X509Certificate
        ' iText's signing call takes a BouncyCastle chain, so the certificate is re-read from its
        ' DER bytes; the chain holds only the signer's certificate.
        iChain(0) = objParser.ReadCertificate(cert.RawData)
        Dim CPath As String = ""
        Dim objPdfRdr1 As PdfReader
        objPdfRdr = New PdfReader(CertificateToSign)
        Dim intNumberOfPages As Integer = objPdfRdr.NumberOfPages
        Dim intFirstPage As Integer = 1
        Dim objF As FileStream
        Dim objA As PdfSignatureAppearance
        Dim objAcroF As AcroFields
        Dim myPageSize As Rectangle
        Dim W, H, L, R, T, B, X, Y, Z, LL, RR, TT, BB, AA, BBB As Single
        Dim imgWatermark As Image = Nothing
        Dim image1 As Image = Nothing
        Dim DirectContent As PdfContentByte = Nothing
        Dim pageSize As Rectangle = Nothing
        Dim Height, Width As Single

        For iLoop As Integer = 1 To intNumberOfPages
            If SignatureAllPages = True Then
                ' The last four characters (".pdf") are dropped and the page number is appended,
                ' so a three-page "A.pdf" produces A1.pdf, A2.pdf and A3.pdf.
                objF = New FileStream(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & iLoop.ToString & ".pdf", FileMode.Create, FileAccess.Write)
                If strPasswordToSet <> "" Then
                    ' The final True opens the stamper in append mode, so the existing bytes and
                    ' any earlier signatures stay intact when this signature is added.
                    objPdfStm = PdfStamper.CreateSignature(objPdfRdr, objF, "\"c, Nothing, True)
                Else
                    objPdfStm = PdfStamper.CreateSignature(objPdfRdr, objF, "\"c, Nothing, True)
                End If
                objA = objPdfStm.SignatureAppearance
                If SignatureReason <> "" Then objA.Reason = SignatureReason
                If SignatureContact <> "" Then objA.Contact = SignatureContact
                If SignatureLocation <> "" Then objA.Location = SignatureLocation


                ' A watermark path that does not exist makes the function return False before this
                ' page is signed, and Processed is not incremented.
                If WaterMark <> "" Then
                    If (My.Computer.FileSystem.FileExists(WaterMark) = False) Then
                        MsgBox("The image file does not exist.", MsgBoxStyle.Information)
                        Return False
                    End If

                    Z = 0
                    BB = 0
                    ' Get the page dimensions

                    pageSize = objPdfRdr.GetPageSizeWithRotation(1)

                    ' Load the image we want to use as a watermark

                    imgWatermark = iTextSharp.text.Image.GetInstance(WaterMark)

                    ' Scale the image if it does not fit
                    If imgWatermark.Width > pageSize.Width Or _
                       imgWatermark.Height > pageSize.Height Then

                        ' ScaleToFit keeps the aspect ratio and fits the image within page 1's
                        ' rotated size.
                        imgWatermark.ScaleToFit(pageSize.Width, pageSize.Height)

                    End If

                    ' Calculate the position
                    If imgWatermark.Width > pageSize.Width Then
                        ' B is the horizontal gap between image width and page width. For a
                        ' 595-point page and a 200-point image it is 395, which places the image
                        ' at x 395, y 0.
                        B = imgWatermark.Width - pageSize.Width
                    Else
                        B = pageSize.Width - imgWatermark.Width
                    End If
                    BBB = 0

                    ' Set the position
                    imgWatermark.SetAbsolutePosition(B - Z, BBB + BB)
                    objA.SignatureGraphic = imgWatermark
                    ' UNDERLYING puts the graphic behind the description text, and
                    ' GraphicAndDescription draws both inside the box.
                    objA.SignatureGraphic.Alignment = Image.UNDERLYING

                    objA.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription
                End If

                objA.Acro6Layers = False
                ' Page 1's size is used for every page, and B is reused here for the page bottom.
                myPageSize = objPdfRdr.GetPageSize(1)
                W = myPageSize.Width
                H = myPageSize.Height
                L = myPageSize.Left
                R = myPageSize.Right
                T = myPageSize.Top
                B = myPageSize.Bottom
                X = 0
                LL = 10
                ' The box is 200 by 25 points, sitting 10 points above the bottom edge and flush
                ' with page 1's right edge. On a 595-point-wide A4 page it spans x 395 to 595 and
                ' y 10 to 35, and iLoop chooses the page it appears on.
                objA.SetVisibleSignature(New Rectangle((W - 200) - X, LL, ((W - 200) - X) + Val(200), (LL + 25)), iLoop, Nothing)
                ' GetCustomSignature's text replaces the default description in layer 2.
                objA.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)

                ' cert's private key signs with SHA-256. SignDetached embeds a CMS signature
                ' without CRL, OCSP or timestamp, and the 0 lets iText choose the space it
                ' reserves.
                Dim pks As IExternalSignature = New X509Certificate2Signature(cert, "SHA-256")
                MakeSignature.SignDetached(objA, pks, iChain, Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)
                objPdfStm.Close()
                objPdfStm.Dispose()

                objPdfRdr.Close()
                ' The file just written becomes the input for the next page, so each new signature
                ' is appended to a file that already carries the earlier ones.
                objPdfRdr = New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & iLoop.ToString & ".pdf")
            Else '************************************                     If Not All Pages
                ' Without all-pages signing, every page before the last is skipped.
                If iLoop = intNumberOfPages Then
                    objF = New FileStream(SignedCertificate, FileMode.Create, FileAccess.Write)
                    If strPasswordToSet <> "" Then
                        ' When a password is given, the stamper is opened without append mode, so
                        ' the whole document is rewritten instead of being updated incrementally.
                        objPdfStm = PdfStamper.CreateSignature(objPdfRdr, objF, "\"c, Nothing, False)
                    Else
                        objPdfStm = PdfStamper.CreateSignature(objPdfRdr, objF, "\"c, Nothing, True)
                    End If
                    objA = objPdfStm.SignatureAppearance
                    If SignatureReason <> "" Then objA.Reason = SignatureReason
                    If SignatureContact <> "" Then objA.Contact = SignatureContact
                    If SignatureLocation <> "" Then objA.Location = SignatureLocation


                    If WaterMark <> "" Then
                        If (My.Computer.FileSystem.FileExists(WaterMark) = False) Then
                            MsgBox("The image file does not exist.", MsgBoxStyle.Information)
                            Return False
                        End If

                        Z = 0
                        BB = 0
                        ' Get the page dimensions

                        pageSize = objPdfRdr.GetPageSizeWithRotation(1)

                        ' Load the image we want to use as a watermark

                        imgWatermark = iTextSharp.text.Image.GetInstance(WaterMark)

                        ' Scale the image if it does not fit
                        If imgWatermark.Width > pageSize.Width Or _
                           imgWatermark.Height > pageSize.Height Then

                            imgWatermark.ScaleToFit(pageSize.Width, pageSize.Height)

                        End If

                        ' Calculate the position
                        If imgWatermark.Width > pageSize.Width Then
                            B = imgWatermark.Width - pageSize.Width
                        Else
                            B = pageSize.Width - imgWatermark.Width
                        End If

                        objA.SignatureGraphic = imgWatermark
                        objA.SignatureGraphic.Alignment = Image.UNDERLYING

                        objA.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription
                    End If
                    objA.Acro6Layers = False
                    myPageSize = objPdfRdr.GetPageSize(1)
                    W = myPageSize.Width
                    H = myPageSize.Height
                    L = myPageSize.Left
                    R = myPageSize.Right
                    T = myPageSize.Top
                    B = myPageSize.Bottom
                    X = 0
                    LL = 10
                    ' This is the same 200 by 25 box, placed on the last page only.
                    objA.SetVisibleSignature(New Rectangle((W - 200) - X, LL, ((W - 200) - X) + 200, (LL + 25)), iLoop, Nothing)
                    objA.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)

                    Dim pks As IExternalSignature = New X509Certificate2Signature(cert, "SHA-256")
                    MakeSignature.SignDetached(objA, pks, iChain, Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)
                    objPdfStm.Close()

                End If
            End If

        Next

        ' The reader holding the final file is closed here, before the renaming pass.
        objPdfRdr.Close()
        objPdfRdr.Dispose()


        ' Intermediate files for every page before the last page are deleted. The last
        ' page's file holds every signature and becomes the output; with a single page, the first
        ' and last are the same file.
        For i As Integer = 1 To intNumberOfPages
            If SignatureAllPages = True Then
                Dim s As Object
                If i <> intNumberOfPages Then
                    If (i <> intNumberOfPages) Then
                        ' For a three-page file this deletes A1.pdf and A2.pdf and keeps A3.pdf,
                        ' which carries all three signatures.
                        Kill(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & i.ToString & ".pdf")
                    End If
                End If
                If i = intNumberOfPages Then
                    objPdfRdr1 = New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & i.ToString & ".pdf")
                    objAcroF = objPdfRdr1.AcroFields
                    ' s holds the names of signature fields that are still blank in the final
                    ' file.
                    s = objAcroF.GetBlankSignatureNames()

                    ' File.Move does not overwrite an existing file, so any earlier output with
                    ' the target name is deleted first.
                    If (My.Computer.FileSystem.FileExists(SignedCertificate)) Then
                        My.Computer.FileSystem.DeleteFile(SignedCertificate)
                    End If

                    objPdfRdr1.Close()
                    ' The final numbered file is renamed to SignedCertificate once its reader is
                    ' closed.
                    System.IO.File.Move(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & i.ToString & ".pdf", SignedCertificate)
                End If
                If Not (s Is Nothing) Then
                    For k As Integer = 0 To s.Count - 1
                        Dim strSignatureFieldName As String = s.Item(k)
Void_VBIssue:
                    Next
                End If
            Else
                If i = intNumberOfPages Then
Void_VBIssue1:

                End If
            End If
        Next
        ' This line is reached only when no error occurred, so Processed counts only files that
        ' were signed.
        Processed += 1
        CreateSignatureAllPages = True
        ' Errors are ignored during cleanup because some objects may already be closed or never
        ' created, such as objPdfRdr1 when only the last page was signed.
        On Error Resume Next
        objPdfRdr.Close()
        objPdfRdr.Dispose()
        objPdfRdr1.Dispose()
        objPdfStm.Dispose()
Exit_Handler:
        On Error Resume Next
        objF.Close()
        objPdfRdr.Close()
        objPdfRdr1.Close()
        Exit Function
Err_Handler:
        ' Any runtime error above lands here: the result becomes False, the message is shown, and
        ' Exit_Handler closes what it can.
        CreateSignatureAllPages = False
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Function
    ''' <summary>
    ''' Builds the signature text in three parts. The first line reads "Digitally signed by" plus
    ''' the subject's simple name. The second line gives the current local time as year.month.day
    ''' hours:minutes:seconds followed by the letters IST. Reason and Location lines are added only
    ''' when non-empty, with no space after the colon, and a Nothing certificate yields an empty
    ''' string.
    ''' </summary>
    Public Function GetCustomSignature(ByVal cert As X509Certificate2, ByVal strReason As String, ByVal strLocation As String) As String
        If cert Is Nothing Then
            Return ""
        End If

        Dim objStringBuilder As StringBuilder
        objStringBuilder = New StringBuilder
        objStringBuilder.Append("Digitally signed by ")
        Dim strCN As String = cert.GetNameInfo(X509NameType.SimpleName, False)
        objStringBuilder.Append(strCN).Append(Environment.NewLine)
        objStringBuilder.Append("Date: ").Append(Date.Now.ToString("yyyy.MM.dd HH:mm:ss IST"))
        If strReason <> "" Then
            objStringBuilder.Append(Environment.NewLine).Append("Reason:").Append(strReason)
        End If
        If strLocation <> "" Then
            objStringBuilder.Append(Environment.NewLine).Append("Location:").Append(strLocation)
        End If
        Return objStringBuilder.ToString
    End Function
    ''' <summary>
    ''' Demo licences stop here. Otherwise the merge utility beside the executable is started, with
    ''' its quoted path surviving spaces, and it receives only the first four characters of txtAY. A
    ''' shorter value makes Substring throw, and Err_Handler reports it.
    ''' </summary>
    Private Sub cmdMergeUtility_Click(sender As Object, e As EventArgs) Handles cmdMergeUtility.Click
        On Error GoTo Err_Handler
        If LicenseType = License_Type.DEMO_EXPIRED Or LicenseType = License_Type.DEMO_ACTIVE Then
            MsgBox("This features available with licenced version only", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        ' Shell does not wait for the utility to exit, so the cursor is restored right away.
        Shell(Chr(34) & Application.StartupPath & "\GalreRenForm16MergeUtility.exe" & Chr(34) & " " & txtAY.Text.Substring(0, 4), AppWinStyle.NormalFocus)
ExitProc:
        Cursor = Cursors.Default
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm16 : btnBulkExport " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub


    ''' <summary>
    ''' Each hover and leave pair swaps the button background between two images kept on
    ''' frmAssesseeIndex.btnImage: its Image on hover and its BackgroundImage on leave.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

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

    Private Sub btnPreview_MouseHover(sender As Object, e As EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(sender As Object, e As EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the radio button losing its check as well as the one gaining it, so
    ''' a mode switch runs ResetForm, LoadSavedList and LoadRegister twice, with errors ignored.
    ''' Manual mode enables New, hides the quarter pickers and unlocks the period, and leaving
    ''' manual mode locks the period.
    ''' </summary>
    Private Sub radManual_CheckedChanged(sender As Object, e As EventArgs) Handles radManual.CheckedChanged
        On Error Resume Next
        ResetForm(False)
        LoadSavedList()
        If radManual.Checked = True Then
            btnNew.Enabled = True
            btnGenerateCertificate.Enabled = False
            lblQ1.Visible = False
            lblQ2.Visible = False
            lblQ3.Visible = False
            lblQ4.Visible = False
            cboQ1.Visible = False
            cboQ2.Visible = False
            cboQ3.Visible = False
            cboQ4.Visible = False
            mskPeriodFrom.ReadOnly = False
            mskPeriodTo.ReadOnly = False
        Else
            mskPeriodFrom.ReadOnly = True
            mskPeriodTo.ReadOnly = True
        End If
        LoadRegister()
    End Sub

    Private Sub rad24Q_CheckedChanged(sender As Object, e As EventArgs) Handles rad24Q.CheckedChanged
        On Error Resume Next
        ResetForm(False)
        LoadSavedList()
        ' 24Q mode preselects index 1 for each quarter whose label on frmAssesseeIndex has text
        ' and index 0 otherwise. With only the first two labels filled, cboQ1 and cboQ2 get 1,
        ' while cboQ3 and cboQ4 get 0.
        If rad24Q.Checked = True Then
            btnNew.Enabled = False
            btnGenerateCertificate.Enabled = True
            lblQ1.Visible = True
            lblQ2.Visible = True
            lblQ3.Visible = True
            lblQ4.Visible = True
            cboQ1.Visible = True
            cboQ2.Visible = True
            cboQ3.Visible = True
            cboQ4.Visible = True
            If frmAssesseeIndex.lbl24Q1R.Text <> "" Then
                cboQ1.SelectedIndex = 1
            Else
                cboQ1.SelectedIndex = 0
            End If
            If frmAssesseeIndex.lbl24Q2R.Text <> "" Then
                cboQ2.SelectedIndex = 1
            Else
                cboQ2.SelectedIndex = 0
            End If
            If frmAssesseeIndex.lbl24Q3R.Text <> "" Then
                cboQ3.SelectedIndex = 1
            Else
                cboQ3.SelectedIndex = 0
            End If
            If frmAssesseeIndex.lbl24Q4R.Text <> "" Then
                cboQ4.SelectedIndex = 1
            Else
                cboQ4.SelectedIndex = 0
            End If
        End If
        LoadRegister()
    End Sub

    Private Sub radComputation_CheckedChanged(sender As Object, e As EventArgs) Handles radComputation.CheckedChanged
        On Error Resume Next
        ResetForm(False)
        LoadSavedList()
        ' Computation mode shows the same quarter pickers but sets all four to index 0, whatever
        ' frmAssesseeIndex holds.
        If radComputation.Checked = True Then
            btnNew.Enabled = False
            btnGenerateCertificate.Enabled = True
            lblQ1.Visible = True
            lblQ2.Visible = True
            lblQ3.Visible = True
            lblQ4.Visible = True
            cboQ1.Visible = True
            cboQ2.Visible = True
            cboQ3.Visible = True
            cboQ4.Visible = True
            cboQ1.SelectedIndex = 0
            cboQ2.SelectedIndex = 0
            cboQ3.SelectedIndex = 0
            cboQ4.SelectedIndex = 0
        End If
        LoadRegister()
    End Sub
End Class
