' Signs a PDF with an X.509 certificate through iTextSharp, and swaps button images as the mouse
' hovers over this form's buttons. CreateSignatureAllPages reads the source PDF and works in one
' of two modes. In the all-pages mode it signs page 1 into an intermediate file, reopens that
' file, and signs page 2 on top of it, and so on; it then deletes every intermediate except the
' last and renames that one to the target path. In the other mode it signs only the last page,
' writing straight to the target. GetCustomSignature supplies the visible text of each signature,
' and the class-level Processed counter is bumped after each successful run.
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.pdf.security
Imports Org.BouncyCastle.X509

Partial Public Class frmForm131_16A
    Inherits System.Windows.Forms.Form

#Region "Custom Functions"
    ''' <summary>
    ''' Returns True after a completed run. It returns False, after showing a message box, when the
    ''' watermark image is missing or any runtime error reaches ErrHand; this includes a Nothing
    ''' cert failing at its first use below. CertificateToSign is the input PDF path and
    ''' SignedCertificate the output path. Intermediate names drop the last four characters of
    ''' SignedCertificate and append the page number and ".pdf", so "C:\out\form.pdf" and page 2
    ''' give "C:\out\form2.pdf".
    ''' </summary>
    Function CreateSignatureAllPages(ByVal CertificateToSign As String, ByVal SignedCertificate As String, ByVal SignatureReason As String, ByVal SignatureContact As String, ByVal SignatureLocation As String, ByVal WaterMark As String, ByVal SignatureAllPages As Boolean, Optional ByVal strPasswordToSet As String = "", Optional ByVal cert As X509Certificate2 = Nothing) As Boolean


        'certificate file - will use for signing


        On Error GoTo ErrHand

        ' The .NET certificate's raw DER bytes are reparsed into a BouncyCastle certificate, the
        ' form SignDetached expects. The chain therefore holds only the signer's own certificate.
        Dim chain As New X509CertificateParser()
        Dim chain1 As Org.BouncyCastle.X509.X509Certificate() = New Org.BouncyCastle.X509.X509Certificate() {chain.ReadCertificate(cert.RawData)}

        Dim crptPath As String = ""

        Dim readerActual As PdfReader
        Dim reader As PdfReader

        Dim iPages As Integer
        Dim fsa As FileStream
        Dim stamper As PdfStamper

        Dim appearance As PdfSignatureAppearance
        Dim pk As IExternalSignature

        Dim af As AcroFields
        Dim strFieldName As String


        ' Only cellWidth, cellHeight and cellRight feed the signature rectangle; the other
        ' rectangle values are read from the page but not used in placing it.
        Dim cellHeight, cellWidth, rectLeft, rectRight, rectTop, rectBottom, cellRight As Single

        Dim WidthReduce As Single
        Dim TopMargin As Single

        Dim img1 As iTextSharp.text.Image = Nothing
        Dim img2 As iTextSharp.text.Image = Nothing

        Dim cb As PdfContentByte = Nothing

        Dim rect1 As iTextSharp.text.Rectangle = Nothing

        ' In all-pages mode this reader is replaced after each page by one over the file just
        ' written, so each signature builds on the previous output.
        reader = New PdfReader(CertificateToSign)
        iPages = reader.NumberOfPages
        For intPage As Integer = 1 To iPages

            If SignatureAllPages = True Then

                ' One output file per page, named as described above; only the file for the final
                ' page survives the cleanup loop.
                fsa = New FileStream(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & intPage.ToString() & ".pdf", FileMode.Create, FileAccess.Write)

                If strPasswordToSet <> "" Then
                    ' The last argument turns on append mode, so each new signature is added as an
                    ' incremental update instead of a rewrite. This keeps the signatures from
                    ' earlier pages intact in the later files. The null version character keeps
                    ' the source PDF's version.
                    stamper = PdfStamper.CreateSignature(reader, fsa, vbNullChar, Nothing, True)
                Else
                    stamper = PdfStamper.CreateSignature(reader, fsa, vbNullChar, Nothing, True)
                End If


                appearance = stamper.SignatureAppearance


                If Not SignatureReason = "" Then
                    appearance.Reason = SignatureReason
                End If
                If Not SignatureContact = "" Then
                    appearance.Contact = SignatureContact
                End If
                If Not SignatureLocation = "" Then
                    appearance.Location = SignatureLocation
                End If

                ' An empty WaterMark means a text-only signature. A path that does not exist stops
                ' the whole run with False through ExitHere, bypassing ErrHand.
                If Not WaterMark = "" Then
                    If My.Computer.FileSystem.FileExists(WaterMark) = False Then
                        MsgBox("The image file does not exist.", MsgBoxStyle.Information)
                        CreateSignatureAllPages = False
                        GoTo ExitHere
                    End If

                    WidthReduce = 0
                    TopMargin = 0
                    ' The size of page 1, rotation included, is used for every page, so pages of
                    ' other sizes still get an image fitted to page 1.
                    rect1 = reader.GetPageSizeWithRotation(1)
                    img1 = iTextSharp.text.Image.GetInstance(WaterMark)
                    ' ScaleToFit keeps the aspect ratio while shrinking the image into the page's
                    ' width and height; smaller images are left at their own size.
                    If img1.Width > rect1.Width Or img1.Height > rect1.Height Then
                        img1.ScaleToFit(rect1.Width, rect1.Height)
                    End If

                    Dim firstHorMargin As Single
                    ' firstHorMargin is the absolute difference between the image and page widths.
                    ' A 595-wide page and a 200-wide image give 395, and the image is placed at x
                    ' 395, y 0.
                    If (img1.Width > rect1.Width) Then
                        firstHorMargin = img1.Width - rect1.Width
                    Else
                        firstHorMargin = rect1.Width - img1.Width
                    End If
                    Dim firstVerMargin As Single = 0
                    img1.SetAbsolutePosition(firstHorMargin - WidthReduce, firstVerMargin + TopMargin)
                    appearance.SignatureGraphic = img1
                    ' UNDERLYING draws the image beneath the text, and GraphicAndDescription
                    ' renders both the image and the Layer2Text description in the signature box.
                    appearance.SignatureGraphic.Alignment = iTextSharp.text.Image.UNDERLYING
                    appearance.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription

                End If
                appearance.Acro6Layers = False

                rect1 = reader.GetPageSize(1)


                cellWidth = rect1.Width  'the cell width must be less than the rectangle width
                cellHeight = rect1.Height  'the cell width must be less than the rectangle height
                rectLeft = rect1.Left  'the left offset of the rectangle
                rectRight = rect1.Right  'the right offset of the rectangle
                rectTop = rect1.Top  'the top offset of the rectangle
                rectBottom = rect1.Bottom

                cellRight = 0
                ' cellHeight is overwritten to 10, so only the page width sets the box. On a
                ' 595-wide page the rectangle is (395, 10) to (595, 35): a 200 by 25 box flush
                ' with the right edge and 10 units above the bottom.
                cellHeight = 10

                appearance.SetVisibleSignature(New iTextSharp.text.Rectangle(cellWidth - 200 - cellRight, cellHeight, cellWidth - 200 - cellRight + Val(200), cellHeight + 25), intPage, Nothing)
                ' Sets the box text built from the certificate's name, the current time and the
                ' optional reason and location.
                appearance.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)

                ' The certificate must carry an accessible private key, and the digest is SHA-256.
                pk = New X509Certificate2Signature(cert, "SHA-256")

                ' Signs with no CRL, OCSP or timestamp sources, and with an estimated size of 0,
                ' which leaves the space reserved for the signature to iTextSharp. The signature
                ' is a detached CMS container.
                MakeSignature.SignDetached(appearance, pk, chain1, Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)


                stamper.Close()
                stamper.Dispose()


                ' The current reader is closed and a new one opens the file just written, so the
                ' next page's signature is appended to a document already carrying this one. The
                ' final file thus holds one signature per page.
                reader.Close()
                reader = New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & intPage.ToString() & ".pdf")

            Else

                ' Only the iteration where intPage equals iPages matches, so earlier pages are
                ' skipped. A single signature lands on the last page, and Exit For ends the loop.
                Select Case intPage

                    Case iPages
                        'Signing the last page of the form
                        fsa = New FileStream(SignedCertificate, FileMode.Create, FileAccess.Write)

                        If strPasswordToSet <> "" Then
                            ' When a password is given, the stamper is created without append mode
                            ' and the output is written as a full rewrite; otherwise the signature
                            ' is appended incrementally.
                            stamper = PdfStamper.CreateSignature(reader, fsa, vbNullChar, Nothing, False)
                        Else
                            stamper = PdfStamper.CreateSignature(reader, fsa, vbNullChar, Nothing, True)
                        End If

                        appearance = stamper.SignatureAppearance

                        If Not SignatureReason = "" Then
                            appearance.Reason = SignatureReason
                        End If
                        If Not SignatureContact = "" Then
                            appearance.Contact = SignatureContact
                        End If
                        If Not SignatureLocation = "" Then
                            appearance.Location = SignatureLocation
                        End If

                        If Not WaterMark = "" Then
                            If My.Computer.FileSystem.FileExists(WaterMark) = False Then
                                MsgBox("The image file does not exist.", MsgBoxStyle.Information)
                                CreateSignatureAllPages = False
                                GoTo ExitHere
                            End If
                            WidthReduce = 0
                            TopMargin = 0


                            ' As in the all-pages branch, the image is fitted to page 1 rather
                            ' than to the page being signed.
                            rect1 = reader.GetPageSizeWithRotation(1)


                            img1 = iTextSharp.text.Image.GetInstance(WaterMark)
                            If img1.Width > rect1.Width Or img1.Height > rect1.Height Then
                                img1.ScaleToFit(rect1.Width, rect1.Height)
                            End If

                            Dim firstHorMargin As Single

                            If (img1.Width > rect1.Width) Then
                                firstHorMargin = img1.Width - rect1.Width
                            Else
                                firstHorMargin = rect1.Width - img1.Width
                            End If


                            appearance.SignatureGraphic = img1
                            appearance.SignatureGraphic.Alignment = iTextSharp.text.Image.UNDERLYING
                            appearance.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription

                        End If


                        appearance.Acro6Layers = False

                        rect1 = reader.GetPageSize(1)


                        'Signing the last page of the form
                        cellWidth = rect1.Width  'the cell width must be less than the rectangle width
                        cellHeight = rect1.Height  'the cell width must be less than the rectangle height
                        rectLeft = rect1.Left  'the left offset of the rectangle
                        rectRight = rect1.Right  'the right offset of the rectangle
                        rectTop = rect1.Top  'the top offset of the rectangle
                        rectBottom = rect1.Bottom

                        cellRight = 0
                        cellHeight = 10
                        ' Uses the same 200 by 25 box in the bottom-right corner as the all-pages
                        ' branch, here on the last page only.
                        appearance.SetVisibleSignature(New iTextSharp.text.Rectangle(cellWidth - 200 - cellRight, cellHeight, cellWidth - 200 - cellRight + 200, cellHeight + 25), intPage, Nothing)

                        appearance.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)

                        pk = New X509Certificate2Signature(cert, "SHA-256")
                        MakeSignature.SignDetached(appearance, pk, chain1, Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)

                        stamper.Close()
                        Exit For

                End Select

            End If

        Next

        ' The reader is closed before the cleanup loop touches the intermediate files, one of
        ' which it was reading in all-pages mode.
        reader.Close()
        reader.Dispose()

        Dim strReplace As String
        Dim names As Object = Nothing

        ' Cleanup runs only in all-pages mode. The last intermediate already carries every page's
        ' signature, so the earlier ones are deleted. The last one then replaces any existing file
        ' at SignedCertificate.
        For intPage As Integer = 1 To iPages

            If SignatureAllPages = True Then


                If intPage <> iPages Then
                    File.Delete(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & intPage.ToString() & ".pdf")
                End If

                If intPage = iPages Then
                    readerActual = New iTextSharp.text.pdf.PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & intPage.ToString() & ".pdf")
                    af = readerActual.AcroFields


                    ' GetBlankSignatureNames lists the signature fields that have no signature
                    ' value yet.
                    names = af.GetBlankSignatureNames()

                    ' File.Move fails if the destination exists, so an old output file is deleted
                    ' first.
                    If My.Computer.FileSystem.FileExists(SignedCertificate) = True Then
                        My.Computer.FileSystem.DeleteFile(SignedCertificate)
                    End If

                    readerActual.Close()
                    File.Move(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & intPage.ToString() & ".pdf", SignedCertificate)

                End If

                ' names is only assigned on the final iteration, so this loop runs at most once.
                ' It relies on late binding for Count and Item because names is declared As
                ' Object.
                If Not (names Is Nothing) Then

                    For k As Integer = 0 To names.Count - 1
                        strReplace = names.Item(k).ToString()
                    Next

                End If

            End If

        Next

        ' Processed is a class-level counter and is only reached when the whole run succeeded.
        Processed += 1

        CreateSignatureAllPages = True

        ' Errors are ignored from here on. Some of these objects are already closed, and
        ' readerActual is still Nothing in last-page mode.
        On Error Resume Next
        reader.Close()
        reader.Dispose()
        readerActual.Dispose()
        stamper.Dispose()

' The success path falls through to here as well, so the output stream is closed on every exit.
ExitHere:
        On Error Resume Next
        fsa.Close()
        reader.Close()
        Exit Function

' Any runtime error after On Error GoTo lands here. The method reports False, shows the error
' text, and resumes at ExitHere for the cleanup.
ErrHand:
        CreateSignatureAllPages = False
        MsgBox(Err.Description, MsgBoxStyle.Information)
        Resume ExitHere


    End Function

    ''' <summary>
    ''' Builds the multi-line text shown inside the visible signature, or "" when cert is Nothing.
    ''' The first line is "Digitally signed by" plus the certificate's simple name, and the second
    ''' is the current local time. "Reason:" and "Location:" lines, with no space after the colon,
    ''' follow only for non-empty arguments.
    ''' </summary>
    Function GetCustomSignature(ByVal cert As X509Certificate2, ByVal strReason As String, ByVal strLocation As String) As String
        If cert Is Nothing Then
            Return ""
        End If

        Dim sb As New StringBuilder()
        sb.Append("Digitally signed by ")

        Dim signerName As String = cert.GetNameInfo(System.Security.Cryptography.X509Certificates.X509NameType.SimpleName, False)

        sb.Append(signerName).Append(Environment.NewLine)
        sb.Append("Date: ").Append(System.DateTime.Now.ToString("yyyy.MM.dd HH:mm:ss IST"))
        If Not strReason = "" Then
            sb.Append(Environment.NewLine).Append("Reason:").Append(strReason)
        End If
        If Not strLocation = "" Then
            sb.Append(Environment.NewLine).Append("Location:").Append(strLocation)
        End If
        Return sb.ToString()
    End Function
#End Region

    ''' <summary>
    ''' Each button's MouseHover shows the Image of frmAssesseeIndex.btnImage, reached through the
    ''' default form instance, as its background.
    ''' </summary>
    Private Sub btnBrowse_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.MouseHover
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    ''' <summary>
    ''' Each MouseLeave restores the button to the BackgroundImage of that same shared control, so
    ''' all these buttons share one normal look and one hover look.
    ''' </summary>
    Private Sub btnBrowse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.MouseLeave
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnBulkExport_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBulkExport.MouseHover
        btnBulkExport.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnBulkExport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBulkExport.MouseLeave
        btnBulkExport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDeleteAll_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteAll.MouseHover
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDeleteAll_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteAll.MouseLeave
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDeleteSelected_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteSelected.MouseHover
        btnDeleteSelected.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDeleteSelected_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteSelected.MouseLeave
        btnDeleteSelected.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnExportCertificate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportCertificate.MouseHover
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExportCertificate_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportCertificate.MouseLeave
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnExportRegister_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportRegister.MouseHover
        btnExportRegister.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExportRegister_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportRegister.MouseLeave
        btnExportRegister.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnGenerateCertificate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerateCertificate.MouseHover
        btnGenerateCertificate.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnGenerateCertificate_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerateCertificate.MouseLeave
        btnGenerateCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreviewRegister_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewRegister.MouseHover
        btnPreviewRegister.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreviewRegister_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewRegister.MouseLeave
        btnPreviewRegister.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSaveCustomNoAndStatus_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveCustomNoAndStatus.MouseHover
        btnSaveCustomNoAndStatus.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSaveCustomNoAndStatus_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveCustomNoAndStatus.MouseLeave
        btnSaveCustomNoAndStatus.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
End Class
