' Exports one Form 27D certificate PDF for each entry of cboCertificateList through the
' Form27D.rpt Crystal Reports template, then, if the user agrees, signs every PDF in the export
' folder with a certificate chosen from the current user's store. btnBulkExport_Click drives the
' export and then calls SignwithPFX. SignwithPFX picks one certificate and passes each file to
' CreateSignatureAllPages. That method builds the visible stamp text through GetCustomSignature
' and increments the shared Processed counter, which SignwithPFX resets before the run and reports
' afterwards. The export reuses the shared Report.ReportToView holder, creating and disposing a
' report for each certificate; the remaining handlers swap button images, keep deposit totals and
' grow annexure grids.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math
Imports System.Runtime.InteropServices.Marshal
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.pdf.security
Imports System.Text
Imports System.Data.OleDb
Imports System.Security.Cryptography


Partial Public Class frmForm27D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole bulk export: license checks, then one report load, fill and PDF export per
    ''' combo entry, then the optional signing pass. An error in any entry jumps to ErrFill and ends
    ''' the loop, so PDFs already written for earlier entries stay on disk.
    ''' </summary>
    Private Sub btnBulkExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBulkExport.Click

        Dim strCertificateName As String
        Dim lngCount As Long

        On Error GoTo ErrFill

        Me.Cursor = Cursors.WaitCursor

        ' Both demo states stop here before any file is touched; the cursor is reset by hand
        ' because Exit Sub skips ExitProc.
        If GalreRen_TDS.LicenseType = GalreRen_TDS.License_Type.DEMO_EXPIRED Or _
            GalreRen_TDS.LicenseType = GalreRen_TDS.License_Type.DEMO_ACTIVE Then
            MsgBox("Bulk Export Facility available with licenced version of e-TDS Professional and e-TDS Corporate only", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Only the standard product of a licensed copy is refused; every other product value falls
        ' through the Select Case and continues.
        If GalreRen_TDS.LicenseType = GalreRen_TDS.License_Type.LIC_VERSION Then
            Select Case GalreRen_TDS.LicenseProduct
                Case GalreRen_TDS.License_Product.ETDS_STANDARD
                    MsgBox("Bulk Export Facility available with ETDS Professional and ETDS Corporate Version only", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If

        ' The folder must already exist; it is not created here, whereas the signing pass does
        ' create its own subfolder.
        If Directory.Exists(txtPath.Text) = False Then
            MsgBox("Path does not exists. Please give correct Path", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            GoTo ExitProc
        End If

        chkSelectedRecord.Checked = True

        ' Each combo entry is selected in turn, and the report and the file name below are built
        ' from the form's state after that selection.
        For lngCount = 0 To cboCertificateList.Items.Count - 1
            Me.cboCertificateList.SelectedIndex = lngCount

            ' Margins are saved at most once per run because the flag is cleared straight after
            ' the first save.
            If blnMarginChange Then
                Call Report.AddUpdateMargin("Form27D", Val(txtLeft.Text), Val(txtTop.Text))
                blnMarginChange = False
            End If

            ' A new ReportDocument is loaded for every entry, so no report state carries over from
            ' the previous certificate.
            Report.ReportToView = Nothing
            Report.ReportToView = New ReportDocument
            Report.ReportToView.Load(Application.StartupPath & "\Reports\Form27D.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

            ' Populate27D is called only after the template is loaded into Report.ReportToView and
            ' before the print options and the export, so it works on the freshly loaded report.
            Call Populate27D()

            Report.ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
            Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

            Dim pmCrystalMargin As PageMargins
            pmCrystalMargin = New PageMargins()

            ' Crystal page margins are set in twips; the text box value is treated as millimetres,
            ' at about 56.7 twips per millimetre, so 10 gives 567 twips.
            pmCrystalMargin.leftMargin = Val(txtLeft.Text) * 56.7
            pmCrystalMargin.topMargin = Val(txtTop.Text) * 56.7
            Report.ReportToView.PrintOptions.ApplyPageMargins(pmCrystalMargin)

            ' The file name is quarter, number, name and PAN. ( * / ' ) and any character not
            ' allowed in a file name are replaced by spaces. Example: "A/B (X)" becomes "A B  X ".
            ' Two entries with the same four values produce the same file name.
            strCertificateName = cboQuarter.Text & " - " & txtAutoNumber.Text & " - " & txtDeducteeName.Text & " - " & txtDeducteePAN.Text
            strCertificateName = Replace(strCertificateName, "(", " ")
            strCertificateName = Replace(strCertificateName, "*", " ")
            strCertificateName = Replace(strCertificateName, "/", " ")
            strCertificateName = Replace(strCertificateName, "'", " ")
            strCertificateName = Replace(strCertificateName, ")", " ")
            ' This second pass catches characters such as ':' or '"' that the fixed Replace calls
            ' above do not cover.
            For Each invalidChar As Char In System.IO.Path.GetInvalidFileNameChars()
                strCertificateName = strCertificateName.Replace(invalidChar, " "c)
            Next

            ' ExportToDisk overwrites the target path, so an earlier file with the same name is
            ' replaced, not kept.
            Report.ReportToView.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, txtPath.Text & "\" & strCertificateName & ".pdf")

            ' The report is released before the next pass so only one report is held open at a
            ' time.
            Report.ReportToView.Dispose()
            Report.ReportToView = Nothing
        Next

        ' Signing is offered only after every entry has exported without error; the error path
        ' never reaches this prompt.
        If MsgBox("Certificate Exported Successfully at " & txtPath.Text & System.Environment.NewLine & _
                 "Do you want to digitally sign all certificates pdf file with DSC ? (make sure Usb Token is properly plugged in)", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            SignwithPFX()
        End If

ExitProc:
        Me.Cursor = Cursors.Default
        Exit Sub
ErrFill:
        ' The handler disposes any half-built report so the next run starts with
        ' Report.ReportToView cleared.
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Dispose()
            Report.ReportToView = Nothing
        End If
        MsgBox("Error at frmForm27D : btnBulkExport " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resuming at ExitProc restores the cursor on the error path too.
        Resume ExitProc
    End Sub
    ''' <summary>
    ''' Signs every PDF found directly in txtPath with one user-chosen certificate and writes the
    ''' signed copies to the SignedForm27D subfolder under the same file names. Processed is reset
    ''' here and counted up by CreateSignatureAllPages, so the closing message shows how many files
    ''' were signed in this run.
    ''' </summary>
    Private Sub SignwithPFX()
        Dim DataAdpterMain As New OleDbDataAdapter
        Dim DSMain As New DataSet
        Dim certForProcess As X509Certificate2
        Dim TRVal As Integer = 0
        Dim strDownloadDirectory As String
        Dim strUnSignCertificate As String
        Dim strSignCertificate As String


        On Error GoTo ErrFill
        Me.Cursor = Cursors.WaitCursor

        TRVal = 0

        Processed = 0

        ' Signed copies go into a subfolder, and GetFiles below reads only the top level of
        ' txtPath, so signed output is not picked up and signed again on a later run.
        strDownloadDirectory = txtPath.Text & "\SignedForm27D"
        If (Not System.IO.Directory.Exists(strDownloadDirectory)) Then
            System.IO.Directory.CreateDirectory(strDownloadDirectory)
        End If

        Dim store As X509Store = Nothing

        ' The CurrentUser store is opened read-only, and OpenExistingOnly makes the open fail
        ' rather than create a store. The store is closed once the candidates are copied into the
        ' collection.
        store = New X509Store(StoreLocation.CurrentUser)
        store.Open(OpenFlags.OpenExistingOnly)
        Dim bolCertFound As Boolean = True

        Dim collection As X509Certificate2Collection = store.Certificates.Find(X509FindType.FindByIssuerName, "", True)
        store.Close()


        If collection.Count = 0 Then
            MessageBox.Show("You don't have any valid digital certificate installed. Digital Signing of Certificate Failed. Checked USB Token is pluged in or not.", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        ' The certificate is chosen once through the Windows selection dialog and reused for every
        ' file; cancelling the dialog leaves an empty collection and ends signing.
        If certForProcess Is Nothing Then
            Dim x509Collection As X509Certificate2Collection = X509Certificate2UI.SelectFromCollection(collection, Nothing, Nothing, X509SelectionFlag.SingleSelection)
            If x509Collection.Count > 0 Then
                certForProcess = x509Collection(0)
            Else
                MessageBox.Show("Certificate not found")
                Exit Sub
            End If
        End If
        TRVal = 0

        strSignCertificate = ""
        strUnSignCertificate = ""
        Dim arrCertificate(50000) As String
        ' Any file whose name ends in "pdf", in any letter case, is treated as a certificate.
        ' TRVal counts the matches and indexes arrCertificate, which keeps the bare file names.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(txtPath.Text)
            On Error GoTo ErrFill
            If UCase(Strings.Right(foundFile, 3)) = UCase("pdf") Then
                Dim strFileParts As Object = Split(foundFile, "\")
                arrCertificate(TRVal) = strFileParts(strFileParts.length - 1)
                ' All pages are signed with empty reason, contact, location and watermark, so the
                ' stamp shows only the signer name and time. A failed file is reported inside
                ' CreateSignatureAllPages, which returns False, and the loop moves on to the next
                ' file.
                If (CreateSignatureAllPages(foundFile, strDownloadDirectory & "\" & arrCertificate(TRVal), "", "", "", "", True, "", certForProcess)) Then
                    'sign done successfully
                End If
                TRVal = TRVal + 1
            End If
        Next

        MsgBox(Processed.ToString & " file(s) signed successfully." + Environment.NewLine + "Signed Certificates available at " & strDownloadDirectory, MsgBoxStyle.OkOnly)

        Me.Cursor = Cursors.Default
        Exit Sub
ErrFill:
        MsgBox(Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Signs CertificateToSign with cert and writes the result to SignedCertificate. With
    ''' SignatureAllPages set, it places one visible signature on every page. Otherwise it places a
    ''' single signature on the last page. It returns True and increments Processed only when every
    ''' step succeeds. cert must not be Nothing, since its raw data is parsed at once.
    ''' </summary>
    Public Function CreateSignatureAllPages(ByVal CertificateToSign As String, ByVal SignedCertificate As String, _
                                       ByVal SignatureReason As String, ByVal SignatureContact As String, _
                                       ByVal SignatureLocation As String, ByVal WaterMark As String, ByVal SignatureAllPages As Boolean, _
                                       Optional ByVal strPasswordToSet As String = "", Optional ByVal cert As X509Certificate2 = Nothing) As Boolean

        CreateSignatureAllPages = False

        On Error GoTo ErrHand

        Dim objPdfStamper As PdfStamper
        Dim objSignedReader As PdfReader = Nothing

        Dim objCertificateParser As New Org.BouncyCastle.X509.X509CertificateParser()
        ' The chain passed to the signer holds only the signing certificate itself, with no issuer
        ' certificates.
        Dim objIChainCertificate(0) As Org.BouncyCastle.X509.X509Certificate

        objIChainCertificate(0) = objCertificateParser.ReadCertificate(cert.RawData)

        Dim objSignatureAppearance As PdfSignatureAppearance

        Dim objAcroFields As AcroFields
        Dim strNewDocName As String = ""
        Dim objiTextSharpContentByte As iTextSharp.text.pdf.PdfContentByte = Nothing
        Dim waterMarkImg As iTextSharp.text.Image = Nothing

        Dim pagesize As iTextSharp.text.Rectangle = Nothing
        Dim rect As iTextSharp.text.Rectangle = Nothing
        Dim pageWidth As Single
        Dim pageHeight As Single
        Dim left As Single
        Dim right As Single
        Dim top As Single
        Dim bottom As Single
        Dim _markLeft As Single
        Dim _markTop As Single
        Dim watermarkLeft As Single
        Dim watermarkTop As Single

        Dim fout As FileStream = Nothing
        Dim objReader As New PdfReader(CertificateToSign)

        Dim noOfPages As Integer = objReader.NumberOfPages
        ' Pages are numbered from 1 in iTextSharp, so the loop covers every page of the source.
        For i As Integer = 1 To noOfPages
            If SignatureAllPages Then

                ' Each page is signed into its own intermediate file named after SignedCertificate
                ' without its last four characters, plus the page number. For example,
                ' C:\out\A.pdf with three pages gives A1.pdf, A2.pdf and A3.pdf, and A3.pdf holds
                ' all three signatures.
                fout = New FileStream(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & i.ToString & ".pdf", FileMode.Create, FileAccess.Write)

                If strPasswordToSet <> "" Then
                    ' The last argument opens the stamper in append mode, so each new signature is
                    ' added as an incremental update and the signatures from earlier pages stay
                    ' valid. In this branch both password cases make the same call.
                    objPdfStamper = PdfStamper.CreateSignature(objReader, fout, "\"c, Nothing, True)
                Else
                    objPdfStamper = PdfStamper.CreateSignature(objReader, fout, "\"c, Nothing, True)
                End If

                objSignatureAppearance = objPdfStamper.SignatureAppearance

                If SignatureReason <> "" Then objSignatureAppearance.Reason = SignatureReason

                If SignatureContact <> "" Then objSignatureAppearance.Contact = SignatureContact

                If SignatureLocation <> "" Then objSignatureAppearance.Location = SignatureLocation

                If WaterMark <> "" Then
                    If My.Computer.FileSystem.FileExists(WaterMark) = False Then
                        MsgBox("The image file does not exist.", MsgBoxStyle.Information)
                        Return False
                    End If

                    watermarkLeft = 0
                    watermarkTop = 0

                    ' The watermark is sized against page 1 only, whichever page is being signed.
                    pagesize = objReader.GetPageSizeWithRotation(1)

                    waterMarkImg = iTextSharp.text.Image.GetInstance(WaterMark)

                    ' An image larger than the page in either direction is scaled down to fit
                    ' inside it while keeping its proportions.
                    If waterMarkImg.Width > pagesize.Width Or waterMarkImg.Height > pagesize.Height Then
                        waterMarkImg.ScaleToFit(pagesize.Width, pagesize.Height)
                    End If

                    If waterMarkImg.Width > pagesize.Width Then
                        left = waterMarkImg.Width - pagesize.Width
                    Else
                        left = pagesize.Width - waterMarkImg.Width
                    End If

                    top = 0

                    waterMarkImg.SetAbsolutePosition(left - watermarkLeft, top + watermarkTop)


                    objSignatureAppearance.SignatureGraphic = waterMarkImg
                    objSignatureAppearance.SignatureGraphic.Alignment = iTextSharp.text.Image.UNDERLYING
                    objSignatureAppearance.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription

                End If

                objSignatureAppearance.Acro6Layers = False

                ' The stamp is sized from page 1 and placed on page i: x from pageWidth − 200 to
                ' pageWidth, y from 10 to 35. On a 595-point-wide A4 page, that is a 200 × 25 box
                ' from x 395 to 595 at the bottom-right.
                rect = objReader.GetPageSize(1)
                pageWidth = rect.Width
                pageHeight = rect.Height
                left = rect.Left
                right = rect.Right
                top = rect.Top
                bottom = rect.Bottom
                _markLeft = 0
                _markTop = 10

                objSignatureAppearance.SetVisibleSignature(New iTextSharp.text.Rectangle(pageWidth - 200.0F - _markLeft, _markTop, ((pageWidth - 200.0F) - _markLeft) + Val(200), _markTop + 25.0F), i, Nothing)

                ' The visible text comes from GetCustomSignature and replaces the default layer-2
                ' description.
                objSignatureAppearance.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)

                Dim CertSigner As IExternalSignature = New X509Certificate2Signature(cert, "SHA-256")

                ' This is a detached CMS signature with a SHA-256 digest, made without CRL, OCSP
                ' or timestamp. An estimated size of 0 lets iTextSharp choose the reserved space.
                MakeSignature.SignDetached(objSignatureAppearance, CertSigner, objIChainCertificate, Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)

                objPdfStamper.Close()
                objPdfStamper.Dispose()

                ' The reader is reopened on the file just written, so the next page's signature is
                ' appended on top of this one rather than onto the unsigned source.
                objReader.Close()
                objReader = New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & i.ToString & ".pdf")

            Else
                ' In single-signature mode nothing happens until the last page, which gets the
                ' only signature, written straight to SignedCertificate; Exit For then ends the
                ' loop.
                If i = noOfPages Then
                    fout = New FileStream(SignedCertificate, FileMode.Create, FileAccess.Write)

                    ' Here a non-empty strPasswordToSet turns off append mode, while an empty one
                    ' keeps it on; the password itself is not used.
                    If strPasswordToSet <> "" Then
                        objPdfStamper = PdfStamper.CreateSignature(objReader, fout, "\"c, Nothing, False)
                    Else
                        objPdfStamper = PdfStamper.CreateSignature(objReader, fout, "\"c, Nothing, True)
                    End If

                    objSignatureAppearance = objPdfStamper.SignatureAppearance

                    If SignatureReason <> "" Then objSignatureAppearance.Reason = SignatureReason

                    If SignatureContact <> "" Then objSignatureAppearance.Contact = SignatureContact

                    If SignatureLocation <> "" Then objSignatureAppearance.Location = SignatureLocation


                    If WaterMark <> "" Then
                        If My.Computer.FileSystem.FileExists(WaterMark) = False Then
                            MsgBox("The image file does not exist.", MsgBoxStyle.Information)
                            Return False
                        End If

                        watermarkLeft = 0
                        watermarkTop = 0

                        pagesize = objReader.GetPageSizeWithRotation(1)


                        waterMarkImg = iTextSharp.text.Image.GetInstance(WaterMark)

                        If waterMarkImg.Width > pagesize.Width Or waterMarkImg.Height > pagesize.Height Then
                            waterMarkImg.ScaleToFit(pagesize.Width, pagesize.Height)
                        End If


                        If waterMarkImg.Width > pagesize.Width Then
                            left = waterMarkImg.Width - pagesize.Width
                        Else
                            left = pagesize.Width - waterMarkImg.Width
                        End If


                        objSignatureAppearance.SignatureGraphic = waterMarkImg
                        objSignatureAppearance.SignatureGraphic.Alignment = iTextSharp.text.Image.UNDERLYING
                        objSignatureAppearance.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription
                    End If

                    objSignatureAppearance.Acro6Layers = False

                    rect = objReader.GetPageSize(1)
                    pageWidth = rect.Width
                    pageHeight = rect.Height
                    left = rect.Left
                    right = rect.Right
                    top = rect.Top
                    bottom = rect.Bottom
                    _markLeft = 0
                    _markTop = 10

                    objSignatureAppearance.SetVisibleSignature(New iTextSharp.text.Rectangle(pageWidth - 200.0F - _markLeft, _markTop, pageWidth - 200.0F - _markLeft + 200.0F, _markTop + 25.0F), i, Nothing)
                    objSignatureAppearance.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)

                    Dim CertSigner As IExternalSignature = New X509Certificate2Signature(cert, "SHA-256")

                    MakeSignature.SignDetached(objSignatureAppearance, CertSigner, objIChainCertificate, Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)

                    objPdfStamper.Close()

                    Exit For
                End If
            End If

        Next

        ' The reader must be closed before the intermediate files can be deleted or moved below.
        objReader.Close()
        objReader.Dispose()
        ' In all-pages mode every intermediate file except the last is deleted, because the last
        ' one already holds all the signatures.
        For i As Integer = 1 To noOfPages
            If SignatureAllPages Then
                If i <> noOfPages Then
                    IO.File.Delete(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & i.ToString & ".pdf")

                End If

                If i = noOfPages Then

                    objSignedReader = New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & i.ToString & ".pdf")

                    objAcroFields = objSignedReader.AcroFields

                    Dim strTestFormField As Object = objAcroFields.GetBlankSignatureNames()

                    ' File.Move fails if the target exists, so any older SignedCertificate is
                    ' deleted first.
                    If My.Computer.FileSystem.FileExists(SignedCertificate) Then
                        My.Computer.FileSystem.DeleteFile(SignedCertificate)
                    End If

                    objSignedReader.Close()

                    ' The last intermediate file becomes the final output under the requested
                    ' name.
                    System.IO.File.Move(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & i.ToString & ".pdf", SignedCertificate)


                    If Not strTestFormField Is Nothing Then


                        For index As Integer = 0 To strTestFormField.Count - 1
                            Dim fldNames As String = strTestFormField.Item(index).ToString
                        Next
                    End If

                End If
            Else
                If i = noOfPages Then
                End If
            End If
        Next
        ' Reached only when no step above raised an error; the counter is shared with SignwithPFX.
        Processed += 1
        CreateSignatureAllPages = True
        ' Errors while releasing are ignored, for example when objSignedReader was never created
        ' in single-signature mode.
        On Error Resume Next
        objReader.Close()
        objReader.Dispose()
        objSignedReader.Dispose()
        objPdfStamper.Dispose()

ExitFunc:
        Exit Function

' On any failure the result stays False, the message is shown, and the source reader and output
' stream are closed; intermediate page files already written are left in place.
ErrHand:
        CreateSignatureAllPages = False
        Call MsgBox(Err.Description, MsgBoxStyle.Information)
        Resume ErrCleanup
ErrCleanup:
        On Error Resume Next
        If Not objReader Is Nothing Then objReader.Close()
        If Not fout Is Nothing Then fout.Close()

    End Function

    ''' <summary>
    ''' Builds the stamp text: "Digitally signed by " and the certificate's simple name, then a Date
    ''' line in yyyy.MM.dd HH:mm:ss format. Reason and Location lines are added only when those
    ''' arguments are not empty. A Nothing certificate gives an empty string.
    ''' </summary>
    Public Function GetCustomSignature(ByVal cert As X509Certificate2, ByVal strReason As String, ByVal strLocation As String) As String
        If cert Is Nothing Then
            Return String.Empty
        End If

        Dim sb As New StringBuilder()
        sb.Append("Digitally signed by ")


        Dim name As String = cert.GetNameInfo(X509NameType.SimpleName, False)

        sb.Append(name).Append(Environment.NewLine)

        ' The time is the machine's local clock; the IST suffix is appended as literal text and is
        ' not converted from any time zone.
        sb.Append("Date: ").Append(DateTime.Now.ToString("yyyy.MM.dd HH:mm:ss" & " " & "IST"))


        If strReason <> "" Then
            sb.Append(Environment.NewLine).Append("Reason:").Append(strReason)
        End If

        If strLocation <> "" Then
            sb.Append(Environment.NewLine).Append("Location:").Append(strLocation)
        End If

        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Every hover handler in this block shows frmAssesseeIndex.btnImage.Image on its button, and
    ''' every leave handler restores btnImage.BackgroundImage, so all these buttons share one pair
    ''' of images.
    ''' </summary>
    Private Sub btnBrowse_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.MouseHover
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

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
    Private Sub cmdExit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.MouseHover
        cmdExit.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub cmdExit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.MouseLeave
        cmdExit.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    ''' <summary>
    ''' Val reads the leading number of each box and gives 0 for text that does not start with one,
    ''' so "100" and "50.5" give 150.5 and an empty box counts as 0.
    ''' </summary>
    Private Sub txtTotalDepositedI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalDepositedI.TextChanged
        txtTotalTaxDeducted.Text = Val(txtTotalDepositedI.Text) + Val(txtTotalDepositedII.Text)
        ' Deducted and deposited totals are always set to the same sum; the handler for the second
        ' box below does the same work so that editing either box keeps both totals current.
        txtTotalTaxDeposited.Text = Val(txtTotalDepositedI.Text) + Val(txtTotalDepositedII.Text)
    End Sub

    Private Sub txtTotalDepositedII_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalDepositedII.TextChanged
        txtTotalTaxDeducted.Text = Val(txtTotalDepositedI.Text) + Val(txtTotalDepositedII.Text)
        txtTotalTaxDeposited.Text = Val(txtTotalDepositedI.Text) + Val(txtTotalDepositedII.Text)
    End Sub

    Private Sub sprPaymentSummary_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprPaymentSummary.CellClick

    End Sub

    ''' <summary>
    ''' When the user advances forward out of the grid, one row is appended so entry can continue
    ''' without adding rows by hand.
    ''' </summary>
    Private Sub sprAnnexureI_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprAnnexureI.Advance
        If e.AdvanceNext Then
            sprAnnexureI_Sheet1.RowCount = sprAnnexureI_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprAnnexureI_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprAnnexureI.CellClick

    End Sub

    ''' <summary>
    ''' Same growth rule as the first annexure grid, applied to the second.
    ''' </summary>
    Private Sub sprAnnexureII_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprAnnexureII.Advance
        If e.AdvanceNext Then
            sprAnnexureII_Sheet1.RowCount = sprAnnexureII_Sheet1.RowCount + 1
        End If
    End Sub

End Class
