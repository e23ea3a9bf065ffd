' Exports every item in the certificate combo box as a PDF through a Crystal Reports document,
' then can sign each exported PDF with a certificate the user picks from the current user's store.
' btnBulkExport_Click runs the export loop and, if the user agrees, calls SignwithPFX. SignwithPFX
' walks the export folder and passes each PDF to CreateSignatureAllPages. That function stamps a
' visible CMS signature through iTextSharp, takes the box text from GetCustomSignature, and raises
' the shared Processed counter on success. The remaining handlers swap button images on hover and
' keep the tax totals and annexure grids in step with user input.
Imports System.Data.OleDb
Imports System.Security.Cryptography.X509Certificates
Imports iTextSharp.text.pdf
Imports iTextSharp.text.pdf.security
Imports iTextSharp.text
Imports System.Text
Imports System.IO
Partial Public Class frmForm133_27D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports one PDF per item in cboCertificateList into the folder typed in txtPath, then offers
    ''' to sign the exported files. The wait cursor set on entry is reset on the licence returns and
    ''' at exit_sub.
    ''' </summary>
    Private Sub btnBulkExport_Click(sender As Object, e As EventArgs) Handles btnBulkExport.Click
        Dim PathStr As String
        Dim i As Long
        Dim miniNo As Integer

        ' Any runtime error inside the loop jumps to err_Renamed. The items after the failing one
        ' are then not exported, and the signing prompt is not shown.
        On Error GoTo err_Renamed
        Me.Cursor = Cursors.WaitCursor

        ' Demo licences, active or expired, stop here, as does the standard product under a
        ' licensed version. Any other licence type or product falls through to the export.
        Select Case TaxPro_TDS.LicenseType
            Case TaxPro_TDS.License_Type.DEMO_EXPIRED, TaxPro_TDS.License_Type.DEMO_ACTIVE
                MsgBox("Bulk Export Facility available with licenced version of e-TDS Professional and e-TDS Corporate only", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Return
            Case TaxPro_TDS.License_Type.LIC_VERSION
                Select Case TaxPro_TDS.LicenseProduct
                    Case TaxPro_TDS.License_Product.ETDS_STANDARD
                        MsgBox("Bulk Export Facility available with ETDS Professional and ETDS Corporate Version only", MsgBoxStyle.Information)
                        Me.Cursor = Cursors.Default : Return
                    Case Else
                End Select

        End Select

        ' The target folder must already exist and is not created here, unlike the SignedForm27D
        ' subfolder that SignwithPFX creates.
        If Directory.Exists(txtPath.Text) = False Then
            MsgBox("Path does not exists. Please give correct Path", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly)

        Else

            'Select Selected Records
            '-----------------------
            chkSelectedRecord.Checked = True
            ' Each index is selected in turn to make it the current certificate. The file name
            ' below is read from the form's text boxes as they stand after that selection.
            For i = 0 To cboCertificateList.Items.Count - 1
                cboCertificateList.SelectedIndex = i

                ' Margins are saved at most once per click: the flag is cleared after the first
                ' save, so later items reuse the same values without writing them again.
                If blnMarginChange Then
                    Call Report.AddUpdateMargin("Form27D", ((Val(txtLeft.Text))), ((Val(txtTop.Text))))
                    blnMarginChange = False
                End If


                ' A fresh report document is loaded from the .rpt file for every item and disposed
                ' after its export. Each export therefore starts from the file on disk rather than
                ' from the previous item's report object.
                Report.ReportToView = Nothing
                Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                Report.ReportToView.Load(Application.StartupPath & "\Reports\Form133_27D.rpt")
                Populate27D()
                Report.ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
                Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

                Dim pgmargin As New CrystalDecisions.Shared.PageMargins
                ' Each margin box value is multiplied by 56.7 before it goes to PageMargins. For
                ' example, 10 in txtLeft gives a left margin of 567, and a blank or non-numeric
                ' box gives 0 through Val.
                pgmargin.leftMargin = Val(txtLeft.Text) * 56.7
                pgmargin.topMargin = Val(txtTop.Text) * 56.7
                Report.ReportToView.PrintOptions.ApplyPageMargins(pgmargin)

                ' Worked example: quarter Q1, number 12, name X/Y (Z) and PAN P1 become "Q1 - 12 -
                ' X Y  Z  - P1.pdf" after the replacements below. Each replaced character leaves
                ' its own space.
                PathStr = cboQuarter.Text & " - " & txtAutoNumber.Text & " - " & txtDeducteeName.Text & " - " & txtDeducteePAN.Text

                ' replace this text from saved Certificate Name
                PathStr = Replace(PathStr, "(", " ")
                ' These five characters, and any character not allowed in a file name, are
                ' replaced with spaces. The rest of the name is used as typed.
                PathStr = Replace(PathStr, "*", " ")
                PathStr = Replace(PathStr, "/", " ")
                PathStr = Replace(PathStr, "'", " ")
                PathStr = Replace(PathStr, ")", " ")
                ' GetInvalidFileNameChars includes the backslash, so a typed name cannot add a
                ' subfolder under txtPath.
                For Each invalidChar As Char In System.IO.Path.GetInvalidFileNameChars()
                    PathStr = PathStr.Replace(invalidChar, " "c)
                Next

                PathStr = PathStr & ".pdf"

                ' Two items that yield the same name target the same path in txtPath.
                Report.ReportToView.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, txtPath.Text & "\" & PathStr)
                Report.ReportToView.Dispose()
                Report.ReportToView = Nothing
            Next i

            ' Signing is offered only after the whole loop completes. SignwithPFX then signs every
            ' PDF at the top level of txtPath, not only the files written by this click.
            If MsgBox("Certificate Exported Successfully at " & txtPath.Text & vbNewLine & "Do you want to digitally sign all certificates pdf file with DSC ? (make sure Usb Token is properly plugged in)", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then SignwithPFX()

        End If

exit_sub:

        Me.Cursor = Cursors.Default
        Exit Sub
' Shows the error text, then resumes at exit_sub so the cursor is restored before leaving.
err_Renamed:
        MsgBox("Error at frmForm133_27D : btnBulkExport " & vbCrLf & Err.Description, MsgBoxStyle.Information)

        Resume exit_sub
    End Sub

    ''' <summary>
    ''' Signs each PDF at the top level of txtPath with one certificate the user chooses, and writes
    ''' the results into the SignedForm27D subfolder under the same file names. The total reported
    ''' at the end comes from Processed, which CreateSignatureAllPages raises once for each file it
    ''' finishes without error.
    ''' </summary>
    Private Sub SignwithPFX()

        Dim c As System.Security.Cryptography.X509Certificates.X509Certificate2
        On Error GoTo err_Renamed

        Me.Cursor = Cursors.WaitCursor


        Dim objAdpt As OleDbDataAdapter = New OleDbDataAdapter()
        Dim ds As New DataSet()
        Dim i As Integer = 0
        i = 0

        ' Processed is reset here because CreateSignatureAllPages only ever adds to it. Without
        ' the reset, a second run would report the sum of both runs.
        Processed = 0
        ' The subfolder is created on first use. GetFiles below reads only the top level of
        ' txtPath, so signed copies stored here are not picked up again as input.
        Dim signedPath = txtPath.Text & "\SignedForm27D"
        If System.IO.Directory.Exists(signedPath) = False Then
            System.IO.Directory.CreateDirectory(signedPath)
        End If
        Dim store As X509Store = Nothing
        ' The constructor that takes only a StoreLocation opens the current user's personal store.
        ' OpenExistingOnly makes the open fail rather than create a missing store.
        store = New X509Store(StoreLocation.CurrentUser)
        store.Open(OpenFlags.OpenExistingOnly)
        Dim result As Boolean = True
        ' Passing True keeps only certificates that pass validation, so certificates that fail it
        ' are not offered in the dialog.
        Dim collection As X509Certificate2Collection = store.Certificates.Find(X509FindType.FindByIssuerName, "", True)
        store.Close()
        ' With no certificate to offer, signing stops before any file is touched.
        If collection.Count = 0 Then
            MessageBox.Show("You don't have any valid digital certificate installed. Digital Signing of Certificate Failed. Checked USB Token is pluged in or not.", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            Return
        End If
        If c Is Nothing Then

            ' The user picks exactly one certificate in the system dialog, and that certificate
            ' signs every file in the loop. Cancelling returns an empty collection, which ends
            ' signing with a message.
            Dim scollection As X509Certificate2Collection = X509Certificate2UI.SelectFromCollection(collection, Nothing, Nothing, X509SelectionFlag.SingleSelection)
            If scollection.Count > 0 Then
                c = scollection(0)

            Else
                MessageBox.Show("Certificate not found")
                Return

            End If

        End If
        Dim index As Integer = 0
        ' arr has 50001 slots indexed from 0. index advances by one for each PDF found, so arr
        ' records the bare file names in the order GetFiles returns them.
        Dim arr(50000) As String
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(txtPath.Text)
            On Error GoTo err_Renamed
            ' The extension test compares the last three characters without regard to case, so a
            ' name ending in .PDF also matches.
            If UCase(Strings.Right(foundFile, 3)) = UCase("pdf") Then
                Dim strJobNumber As Object

                ' Splitting the full path on backslashes and taking the last piece gives the file
                ' name alone; a path ending in \Out\a.pdf yields a.pdf.
                strJobNumber = Split(foundFile, "\")

                arr(index) = strJobNumber(strJobNumber.length - 1)


                ' Every page is signed (SignatureAllPages True) with no reason, contact, location
                ' or image. The Boolean result is not used. A failing file shows its own message
                ' inside CreateSignatureAllPages, and the loop moves on to the next file.
                If CreateSignatureAllPages(foundFile, signedPath & "\" & arr(index), "", "", "", "", True, "", c) = True Then

                End If
                index = index + 1
            End If
        Next

        ' The count covers only files that reached the end of CreateSignatureAllPages, so it can
        ' be lower than the number of PDFs found.
        MsgBox(Processed.ToString() & " file(s) signed successfully." & Environment.NewLine & "Signed Certificates available at " & signedPath)
        Me.Cursor = Cursors.Default
        Exit Sub
err_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Reads CertificateToSign and writes a signed copy to SignedCertificate, using cert's private
    ''' key through X509Certificate2Signature with SHA-256 in a CMS detached signature. With
    ''' SignatureAllPages True, each page gets its own visible signature, applied one after another
    ''' through temporary files; with False, only the last page is signed, directly into the output.
    ''' Success returns True and raises Processed. Any error shows its message, closes the reader
    ''' and output stream, and returns False; a Nothing cert fails at once when its raw data is
    ''' read.
    ''' </summary>
    Public Function CreateSignatureAllPages( _
        ByVal CertificateToSign As String, _
        ByVal SignedCertificate As String, _
        ByVal SignatureReason As String, _
        ByVal SignatureContact As String, _
        ByVal SignatureLocation As String, _
        ByVal WaterMark As String, _
    ByVal SignatureAllPages As Boolean, Optional ByVal strPasswordToSet As String = "", Optional ByVal cert As System.Security.Cryptography.X509Certificates.X509Certificate2 = Nothing) As Boolean

        On Error GoTo ErrorGoHere

        Dim objcc As Org.BouncyCastle.X509.X509CertificateParser = New Org.BouncyCastle.X509.X509CertificateParser()

        ' The chain handed to the signer holds only the signing certificate, converted to
        ' BouncyCastle form from its DER bytes.
        Dim chain As Org.BouncyCastle.X509.X509Certificate() = {objcc.ReadCertificate(cert.RawData)}
        Dim strPageno As String = ""
        Dim ppdfph As iTextSharp.text.pdf.PdfReader
        Dim appdfph As iTextSharp.text.pdf.PdfReader
        Dim watermarkPdfStamp As iTextSharp.text.pdf.PdfStamper
        Dim names As Object
        Dim flPdfToBeSigned As FileStream = Nothing
        'Create the Pdf reader object to read
        ' the certificate to be signed
        Dim reader As New iTextSharp.text.pdf.PdfReader(CertificateToSign)
        Dim iPageCount As Integer = reader.NumberOfPages
        Dim iPage As Integer
        Dim watermarkImage As iTextSharp.text.Image = Nothing
        Dim signature As iTextSharp.text.Image = Nothing
        Dim cb As iTextSharp.text.pdf.PdfContentByte = Nothing
        Dim pageBounds As iTextSharp.text.Rectangle = Nothing

        For iPage = 1 To iPageCount
            ' Each pass writes a new file named from SignedCertificate without its last four
            ' characters plus the page number, so out.pdf on page 2 becomes out2.pdf. The output
            ' name is expected to end in a four-character extension such as .pdf.
            If SignatureAllPages = True Then
                'Create the File Stream to write the new certificate
                flPdfToBeSigned = New FileStream( _
                    SignedCertificate.Substring(0, SignedCertificate.Length - 4) & iPage.ToString & ".pdf", _
                    FileMode.Create, FileAccess.Write)


                If strPasswordToSet = "" Then
                    ' The final True opens the stamper in append mode. Each signature is then
                    ' added as an incremental update, which leaves the signatures made on earlier
                    ' pages intact.
                    watermarkPdfStamp = iTextSharp.text.pdf.PdfStamper.CreateSignature(reader, flPdfToBeSigned, "\"c, Nothing, True)
                Else
                    watermarkPdfStamp = iTextSharp.text.pdf.PdfStamper.CreateSignature(reader, flPdfToBeSigned, "\"c, Nothing, True)
                End If
                'Signature Appearance
                Dim signatureAppearance As PdfSignatureAppearance = watermarkPdfStamp.SignatureAppearance

                If SignatureReason <> "" Then
                    signatureAppearance.Reason = SignatureReason
                End If
                'Supply a signature contact 
                If SignatureContact <> "" Then
                    signatureAppearance.Contact = SignatureContact
                End If
                'Supply a signature Location
                If SignatureLocation <> "" Then
                    signatureAppearance.Location = SignatureLocation
                End If

                ' A watermark path that does not exist ends the call with False before this page
                ' is signed.
                If WaterMark <> "" Then
                    If My.Computer.FileSystem.FileExists(WaterMark) = False Then
                        MsgBox("The image file does not exist.", MsgBoxStyle.Information)
                        CreateSignatureAllPages = False : Exit Function
                    End If
                    Dim lswidth As Single
                    Dim lsheight As Single
                    Dim lsLeftMargin As Single = 0
                    Dim lsTopMargin As Single = 0
                    pageBounds = reader.GetPageSizeWithRotation(1)
                    watermarkImage = iTextSharp.text.Image.GetInstance(WaterMark)


                    ' The image is scaled only when it is wider or taller than page 1. Its x
                    ' offset is the gap between the two widths: a 200-point image on a 595-point
                    ' page is placed at x 395, y 0.
                    If watermarkImage.Width > pageBounds.Width Or watermarkImage.Height > pageBounds.Height Then
                        watermarkImage.ScaleToFit(pageBounds.Width, pageBounds.Height)
                    End If

                    If watermarkImage.Width > pageBounds.Width Then
                        lswidth = watermarkImage.Width - pageBounds.Width
                    Else
                        lswidth = pageBounds.Width - watermarkImage.Width
                    End If

                    lsheight = 0


                    watermarkImage.SetAbsolutePosition(lswidth - lsLeftMargin, lsheight + lsTopMargin)
                    signatureAppearance.SignatureGraphic = watermarkImage
                    signatureAppearance.SignatureGraphic.Alignment = iTextSharp.text.Image.UNDERLYING
                    signatureAppearance.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription
                End If

                signatureAppearance.Acro6Layers = False

                ' The page size is taken from page 1 for every page, so on a document with mixed
                ' page sizes the box is placed by page 1's width.
                Dim _rectPageSize As iTextSharp.text.Rectangle = reader.GetPageSize(1)
                Dim _documentWidth As Single = _rectPageSize.Width
                Dim _documentHeight As Single = _rectPageSize.Height


                Dim _documentArLeft As Single = _rectPageSize.Left
                Dim _documentArRight As Single = _rectPageSize.Right
                Dim _documentArTop As Single = _rectPageSize.Top
                Dim _documentArBottom As Single = _rectPageSize.Bottom


                Dim _iMarginLeft As Single = 0
                Dim _iMarginBottom As Single = 10


                ' The visible box is 200 points wide and 25 high, 10 points above the bottom edge
                ' and flush with the right edge. On a 595-wide page it spans x 395 to 595 and y 10
                ' to 35, placed on page iPage.
                signatureAppearance.SetVisibleSignature(New iTextSharp.text.Rectangle(_documentWidth - 200 - _iMarginLeft, _iMarginBottom, _documentWidth - 200 - _iMarginLeft + Val(200), _iMarginBottom + 25), iPage, Nothing)

                signatureAppearance.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)
                Dim externalSignature As IExternalSignature = New X509Certificate2Signature(cert, "SHA-256")

                ' No CRL, OCSP or timestamp clients are passed, and an estimated size of 0 leaves
                ' the reserved signature space to the library. Signing needs the private key
                ' behind cert to be reachable at this moment.
                MakeSignature.SignDetached(signatureAppearance, externalSignature, chain, Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)

                watermarkPdfStamp.Close()
                watermarkPdfStamp.Dispose()
                ' The reader is closed and reopened on the file just written, so the next page's
                ' signature is appended on top of this one. After the last page, the final
                ' temporary file carries every page's signature.
                reader.Close()
                reader = New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & iPage.ToString & ".pdf")
            Else
                ' Without SignatureAllPages, nothing happens until the last page, which is signed
                ' once straight into SignedCertificate. Exit For then ends the loop.
                If iPage = iPageCount Then
                    'Create the File Stream to write the new certificate
                    flPdfToBeSigned = New FileStream( _
                        SignedCertificate, _
                        FileMode.Create, FileAccess.Write)


                    If strPasswordToSet = "" Then
                        watermarkPdfStamp = iTextSharp.text.pdf.PdfStamper.CreateSignature(reader, flPdfToBeSigned, "\"c, Nothing, True)
                    Else
                        ' In this branch, append mode is used only when strPasswordToSet is blank.
                        watermarkPdfStamp = iTextSharp.text.pdf.PdfStamper.CreateSignature(reader, flPdfToBeSigned, "\"c, Nothing, False)
                    End If
                    'Signature Appearance
                    Dim signatureAppearance As PdfSignatureAppearance = watermarkPdfStamp.SignatureAppearance

                    If SignatureReason <> "" Then
                        signatureAppearance.Reason = SignatureReason
                    End If
                    'Supply a signature contact 
                    If SignatureContact <> "" Then
                        signatureAppearance.Contact = SignatureContact
                    End If
                    'Supply a signature Location
                    If SignatureLocation <> "" Then
                        signatureAppearance.Location = SignatureLocation
                    End If

                    ' The image is sized as in the all-pages branch, but no absolute position is
                    ' set for it here.
                    If WaterMark <> "" Then
                        If My.Computer.FileSystem.FileExists(WaterMark) = False Then
                            MsgBox("The image file does not exist.", MsgBoxStyle.Information)
                            CreateSignatureAllPages = False : Exit Function
                        End If
                        Dim lswidth As Single
                        Dim lsheight As Single
                        Dim lsLeftMargin As Single = 0
                        Dim lsTopMargin As Single = 0
                        pageBounds = reader.GetPageSizeWithRotation(1)
                        watermarkImage = iTextSharp.text.Image.GetInstance(WaterMark)


                        If watermarkImage.Width > pageBounds.Width Or watermarkImage.Height > pageBounds.Height Then
                            watermarkImage.ScaleToFit(pageBounds.Width, pageBounds.Height)
                        End If

                        If watermarkImage.Width > pageBounds.Width Then
                            lswidth = watermarkImage.Width - pageBounds.Width
                        Else
                            lswidth = pageBounds.Width - watermarkImage.Width
                        End If

                        signatureAppearance.SignatureGraphic = watermarkImage
                        signatureAppearance.SignatureGraphic.Alignment = iTextSharp.text.Image.UNDERLYING
                        signatureAppearance.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription
                    End If

                    signatureAppearance.Acro6Layers = False

                    Dim _rectPageSize As iTextSharp.text.Rectangle = reader.GetPageSize(1)
                    Dim _documentWidth As Single = _rectPageSize.Width
                    Dim _documentHeight As Single = _rectPageSize.Height


                    Dim _documentArLeft As Single = _rectPageSize.Left
                    Dim _documentArRight As Single = _rectPageSize.Right
                    Dim _documentArTop As Single = _rectPageSize.Top
                    Dim _documentArBottom As Single = _rectPageSize.Bottom


                    Dim _iMarginLeft As Single = 0
                    Dim _iMarginBottom As Single = 10


                    signatureAppearance.SetVisibleSignature(New iTextSharp.text.Rectangle(_documentWidth - 200 - _iMarginLeft, _iMarginBottom, _documentWidth - 200 - _iMarginLeft + 200, _iMarginBottom + 25), iPage, Nothing)
                    signatureAppearance.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)
                    Dim externalSignature As IExternalSignature = New X509Certificate2Signature(cert, "SHA-256")
                    MakeSignature.SignDetached(signatureAppearance, externalSignature, chain, Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)
                    watermarkPdfStamp.Close()
                    Exit For

                End If
            End If
        Next

        ' The reader now holds the last temporary file in all-pages mode, or the original input
        ' otherwise. It must be closed before the files below are deleted or moved.
        reader.Close()
        reader.Dispose()

        Dim ilpage As String
        Dim i As Integer


        ' Temporary files from pages 1 to n-1 are deleted, and the file for the last page, which
        ' holds all the signatures, replaces SignedCertificate. For a three-page out.pdf, out1.pdf
        ' and out2.pdf are deleted and out3.pdf is renamed to out.pdf.
        For iPage = 1 To iPageCount
            If SignatureAllPages Then
                If iPage <> iPageCount Then
                    System.IO.File.Delete(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & iPage.ToString & ".pdf")
                End If

                If iPage = iPageCount Then
                    appdfph = New iTextSharp.text.pdf.PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & iPage.ToString & ".pdf")

                    Dim signedFields As AcroFields = appdfph.AcroFields
                    ' get the names of the blank signature fields
                    names = signedFields.GetBlankSignatureNames()


                    ' An existing output file is deleted first because File.Move does not
                    ' overwrite. appdfph is closed before the move so the file is no longer held
                    ' open.
                    If (My.Computer.FileSystem.FileExists(SignedCertificate)) Then
                        My.Computer.FileSystem.DeleteFile((SignedCertificate))
                    End If
                    appdfph.Close()
                    System.IO.File.Move(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & iPage.ToString & ".pdf", SignedCertificate)

                End If


                If Not names Is Nothing Then
                    For i = 0 To names.Count - 1
                        ilpage = names.Item(i).ToString
                    Next
                End If

            Else

                For i = 0 To reader.NumberOfPages
                    Dim someData = reader.AcroFields
                Next
            End If
        Next


        ' Processed is raised only after every step above has succeeded, since any error jumps to
        ' ErrorGoHere first.
        Processed = Processed + 1

        CreateSignatureAllPages = True

        ' These calls run under Resume Next because some objects are already closed or were never
        ' created on this path, such as appdfph when only the last page is signed.
        On Error Resume Next
        reader.Close()
        reader.Dispose()
        appdfph.Dispose()
        watermarkPdfStamp.Dispose()

Exit_Function:
        Exit Function

' The error path sets False, shows the message, then closes the reader and output stream while
' ignoring further errors. The caller's loop then continues with the next file.
ErrorGoHere:
        CreateSignatureAllPages = False
        MsgBox(Err.Description, vbInformation)
        Resume Error_Cleanup
Error_Cleanup:
        On Error Resume Next
        If Not reader Is Nothing Then reader.Close()
        If Not flPdfToBeSigned Is Nothing Then flPdfToBeSigned.Close()
    End Function

    ''' <summary>
    ''' Builds the text shown inside the visible signature box. It holds the certificate's simple
    ''' name and the current local time as year.month.day hours:minutes:seconds followed by the
    ''' fixed letters IST, plus Reason and Location lines only when given. A missing certificate
    ''' yields an empty string.
    ''' </summary>
    Public Function GetCustomSignature(ByVal cert As X509Certificate2, ByVal strReason As String, ByVal strLocation As String) As String
        If cert Is Nothing Then
            Return ""
        End If
        Dim SignatureInfo As StringBuilder = New StringBuilder()
        SignatureInfo.Append("Digitally signed by ")
        Dim name As String = cert.GetNameInfo(X509NameType.SimpleName, False)
        SignatureInfo.Append(name).Append(Environment.NewLine)
        SignatureInfo.Append("Date: ").Append(DateTime.Now.ToString("yyyy.MM.dd HH:mm:ss IST"))
        If strReason <> "" Then
            SignatureInfo.Append(Environment.NewLine).Append("Reason:").Append(strReason)
        End If

        If strLocation <> "" Then
            SignatureInfo.Append(Environment.NewLine).Append("Location:").Append(strLocation)
        End If

        Return SignatureInfo.ToString()
    End Function

    ''' <summary>
    ''' Each button's hover and leave handlers swap its background between the Image and
    ''' BackgroundImage of frmAssesseeIndex.btnImage. All the pairs below follow this pattern, so
    ''' every button gets the same highlight.
    ''' </summary>
    Private Sub btnBrowse_MouseHover(sender As Object, e As EventArgs) Handles btnBrowse.MouseHover
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnBrowse_MouseLeave(sender As Object, e As EventArgs) Handles btnBrowse.MouseLeave
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnBulkExport_MouseHover(sender As Object, e As EventArgs) Handles btnBulkExport.MouseHover
        btnBulkExport.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnBulkExport_MouseLeave(sender As Object, e As EventArgs) Handles btnBulkExport.MouseLeave
        btnBulkExport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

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

    Private Sub btnExportRegister_MouseHover(sender As Object, e As EventArgs) Handles btnExportRegister.MouseHover
        btnExportRegister.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExportRegister_MouseLeave(sender As Object, e As EventArgs) Handles btnExportRegister.MouseLeave
        btnExportRegister.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnGenerateCertificate_MouseHover(sender As Object, e As EventArgs) Handles btnGenerateCertificate.MouseHover
        btnGenerateCertificate.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnGenerateCertificate_MouseLeave(sender As Object, e As EventArgs) Handles btnGenerateCertificate.MouseLeave
        btnGenerateCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As Object, e As EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(sender As Object, e As EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreviewRegister_MouseHover(sender As Object, e As EventArgs) Handles btnPreviewRegister.MouseHover
        btnPreviewRegister.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreviewRegister_MouseLeave(sender As Object, e As EventArgs) Handles btnPreviewRegister.MouseLeave
        btnPreviewRegister.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(sender As Object, e As EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(sender As Object, e As EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSaveCustomNoAndStatus_MouseHover(sender As Object, e As EventArgs) Handles btnSaveCustomNoAndStatus.MouseHover
        btnSaveCustomNoAndStatus.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSaveCustomNoAndStatus_MouseLeave(sender As Object, e As EventArgs) Handles btnSaveCustomNoAndStatus.MouseLeave
        btnSaveCustomNoAndStatus.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub cmdExit_MouseHover(sender As Object, e As EventArgs) Handles cmdExit.MouseHover
        cmdExit.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub cmdExit_MouseLeave(sender As Object, e As EventArgs) Handles cmdExit.MouseLeave
        cmdExit.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Both totals are set to the sum of the two deposit boxes. Val reads the leading number and
    ''' gives 0 for blank or non-numeric text, so 1500 and an empty box give 1500 in each total.
    ''' </summary>
    Private Sub txtTotalDepositedI_TextChanged(sender As Object, e As EventArgs) Handles txtTotalDepositedI.TextChanged
        txtTotalTaxDeducted.Text = Val(txtTotalDepositedI.Text) + Val(txtTotalDepositedII.Text)
        txtTotalTaxDeposited.Text = Val(txtTotalDepositedI.Text) + Val(txtTotalDepositedII.Text)
    End Sub

    ''' <summary>
    ''' Mirrors the handler above, so editing either deposit box recomputes the same two totals.
    ''' </summary>
    Private Sub txtTotalDepositedII_TextChanged(sender As Object, e As EventArgs) Handles txtTotalDepositedII.TextChanged
        txtTotalTaxDeducted.Text = Val(txtTotalDepositedI.Text) + Val(txtTotalDepositedII.Text)
        txtTotalTaxDeposited.Text = Val(txtTotalDepositedI.Text) + Val(txtTotalDepositedII.Text)
    End Sub

    Private Sub sprPaymentSummary_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprPaymentSummary.CellClick

    End Sub

    ''' <summary>
    ''' When the grid raises Advance in the forward direction, one row is appended to the first
    ''' annexure sheet, so entry can carry on past the current last row.
    ''' </summary>
    Private Sub sprAnnexureI_Advance(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprAnnexureI.Advance
        If e.AdvanceNext Then
            sprAnnexureI_Sheet1.RowCount = sprAnnexureI_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprAnnexureI_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprAnnexureI.CellClick

    End Sub

    ''' <summary>
    ''' Applies the same row growth to the second annexure sheet.
    ''' </summary>
    Private Sub sprAnnexureII_Advance(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprAnnexureII.Advance
        If e.AdvanceNext Then
            sprAnnexureII_Sheet1.RowCount = sprAnnexureII_Sheet1.RowCount + 1
        End If
    End Sub

End Class
