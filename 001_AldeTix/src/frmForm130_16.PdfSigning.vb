' Signs PDF files with an X.509 certificate through iTextSharp and holds several event handlers of
' the Form 16 certificate form. CreateSignatureAllPages either signs every page or only the last
' page. To sign every page it chains intermediate files: each round appends one signature and
' reopens the result for the next page. GetCustomSignature supplies the visible signature text for
' every signature it places. The handlers switch the form between the manual, 24Q and computation
' modes, launch an external merge program for licensed users and swap button images on hover. They
' also wipe and regenerate the stored certificate rows for the selected assessee, assessment year
' and form type.
Imports System.IO
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports iTextSharp.text.pdf.security

Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Signs the PDF at CertificateToSign and leaves the result at SignedCertificate, returning
    ''' True on success and False after any trapped error. The cert argument is effectively
    ''' required: its RawData is read immediately, so Nothing jumps to ErrHand. The chain passed to
    ''' the signer holds only that one certificate. A missing watermark image shows a message and
    ''' returns False before anything is signed. Each successful call adds one to the shared
    ''' Processed counter.
    ''' </summary>
    Public Function CreateSignatureAllPages(ByVal CertificateToSign As String, ByVal SignedCertificate As String, ByVal SignatureReason As String, ByVal SignatureContact As String, ByVal SignatureLocation As String, ByVal WaterMark As String, ByVal SignatureAllPages As Boolean, Optional ByVal strPasswordToSet As String = "", Optional ByVal cert As System.Security.Cryptography.X509Certificates.X509Certificate2 = Nothing) As Boolean
        On Error GoTo ErrHand
        Dim chain As Org.BouncyCastle.X509.X509Certificate()
        Dim bouncyObject As New Org.BouncyCastle.X509.X509CertificateParser()
        chain = New Org.BouncyCastle.X509.X509Certificate() {bouncyObject.ReadCertificate(cert.RawData)}
        Dim ChkExist As String = ""
        Dim reader As PdfReader
        Dim readerR As PdfReader
        Dim i As Integer
        Dim count As Integer
        Dim Fs As FileStream
        Dim img As Image = Nothing
        Dim Tmp As String
        Dim cb As PdfStamper
        Dim sap As PdfSignatureAppearance
        Dim SignMark As Image = Nothing
        Dim wmPdfBytes As PdfContentByte = Nothing
        Dim pr As Rectangle = Nothing
        Dim documentsList As Object
        Dim k As Integer

        ' reader always points at the document that is about to be signed; in all-pages mode it is
        ' replaced after every round by that round's output.
        reader = New PdfReader(CertificateToSign)
        count = reader.NumberOfPages
        For i = 1 To count
            If SignatureAllPages = True Then
                ' The per-page file name drops the last four characters of SignedCertificate and
                ' appends the page number, so "C:\out\Form16.pdf" becomes "C:\out\Form163.pdf" for
                ' page 3; this assumes a four-character extension such as ".pdf".
                Fs = New FileStream(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & i.ToString & ".pdf", FileMode.Create, FileAccess.Write)
                If strPasswordToSet <> "" Then
                    ' The final True opens the stamper in append mode, so each signature is
                    ' written as an incremental update and earlier page signatures in the file
                    ' stay intact.
                    cb = PdfStamper.CreateSignature(reader, Fs, "\"c, Nothing, True)
                Else
                    cb = PdfStamper.CreateSignature(reader, Fs, "\"c, Nothing, True)
                End If
                sap = cb.SignatureAppearance
                If SignatureReason <> "" Then
                    sap.Reason = SignatureReason
                End If

                If SignatureContact <> "" Then
                    sap.Contact = SignatureContact
                End If

                If SignatureLocation <> "" Then
                    sap.Location = SignatureLocation
                End If

                ' An empty WaterMark skips the graphic, leaving the library's default text-only
                ' appearance with the custom Layer2Text.
                If WaterMark <> "" Then
                    If My.Computer.FileSystem.FileExists(WaterMark) = False Then
                        MsgBox("The image file does not exist.", vbOKOnly + vbInformation)
                        Fs.Close()
                        reader.Close()
                        Return False
                    End If
                    Dim StartX As Single = 0
                    Dim StartY As Single = 0
                    ' The size of page 1, with its rotation applied, bounds the watermark image
                    ' whichever page is being signed; ScaleToFit keeps the aspect ratio.
                    pr = reader.GetPageSizeWithRotation(1)
                    img = Image.GetInstance(WaterMark)
                    If img.Width > pr.Width Or img.Height > pr.Height Then
                        img.ScaleToFit(pr.Width, pr.Height)
                    End If
                    Dim WaterMarkX As Single
                    Dim WaterMarkY As Single
                    ' The X offset is the absolute difference between image and page widths: a
                    ' 300-wide image on a 595-wide page gives 295, with Y fixed at 0.
                    If img.Width > pr.Width Then
                        WaterMarkX = img.Width - pr.Width
                    Else
                        WaterMarkX = pr.Width - img.Width
                    End If
                    WaterMarkY = 0
                    img.SetAbsolutePosition(WaterMarkX - StartX, WaterMarkY + StartY)
                    sap.SignatureGraphic = img
                    sap.SignatureGraphic.Alignment = Image.UNDERLYING
                    ' GraphicAndDescription draws the image together with the description text
                    ' inside the signature box.
                    sap.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription
                End If
                sap.Acro6Layers = False
                'Common w, h, x value,
                Dim pageRect As Rectangle = reader.GetPageSize(1)
                Dim w As Single = pageRect.Width
                Dim h As Single = pageRect.Height
                Dim rl As Single = pageRect.Left
                Dim rr As Single = pageRect.Right
                Dim rt As Single = pageRect.Top
                Dim rb As Single = pageRect.Bottom
                Dim x As Single = 0
                Dim y As Single = 10
                ' The box runs from (w-200, 10) to (w, 35), a 200 by 25 area in the lower right;
                ' on a 595-wide page that is (395,10)-(595,35). Passing Nothing as the field name
                ' leaves naming the field to the library.
                sap.SetVisibleSignature(New Rectangle(w - 200 - x, y, w - 200 - x + Val(200), y + 25), i, Nothing)
                ' Layer2Text replaces the library's generated description with the custom text,
                ' which repeats the reason and location set above.
                sap.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)
                ' The signature is a detached CMS using a SHA-256 digest, with no CRL, OCSP or
                ' timestamp. A size of 0 leaves the reserved signature space to the library's own
                ' estimate.
                MakeSignature.SignDetached(sap, New X509Certificate2Signature(cert, "SHA-256"), chain, Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)
                cb.Close()
                cb.Dispose()
                reader.Close()
                ' The file just written becomes the input for the next page, so page i+1's
                ' signature is appended to a file already carrying signatures 1 to i.
                reader = New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & i.ToString & ".pdf")
            Else
                ' In single-signature mode every page before the last is passed over, and one
                ' signature goes on the last page, written straight to SignedCertificate.
                If i = count Then

                    Fs = New FileStream(SignedCertificate, FileMode.Create, FileAccess.Write)


                    ' When a password argument is given, the stamper is opened with append off, so
                    ' the whole file is rewritten rather than updated incrementally.
                    If strPasswordToSet <> "" Then
                        cb = PdfStamper.CreateSignature(reader, Fs, "\"c, Nothing, False)
                    Else
                        cb = PdfStamper.CreateSignature(reader, Fs, "\"c, Nothing, True)
                    End If
                    sap = cb.SignatureAppearance
                    If SignatureReason <> "" Then
                        sap.Reason = SignatureReason
                    End If

                    If SignatureContact <> "" Then
                        sap.Contact = SignatureContact
                    End If

                    If SignatureLocation <> "" Then
                        sap.Location = SignatureLocation
                    End If

                    If WaterMark <> "" Then
                        If My.Computer.FileSystem.FileExists(WaterMark) = False Then
                            MsgBox("The image file does not exist.", vbOKOnly + vbInformation)
                            Fs.Close()
                            reader.Close()
                            Return False
                        End If
                        Dim StartX As Single = 0
                        Dim StartY As Single = 0
                        pr = reader.GetPageSizeWithRotation(1)
                        img = Image.GetInstance(WaterMark)
                        If img.Width > pr.Width Or img.Height > pr.Height Then
                            img.ScaleToFit(pr.Width, pr.Height)
                        End If
                        Dim WaterMarkX As Single
                        Dim WaterMarkY As Single
                        If img.Width > pr.Width Then
                            WaterMarkX = img.Width - pr.Width
                        Else
                            WaterMarkX = pr.Width - img.Width
                        End If
                        sap.SignatureGraphic = img
                        sap.SignatureGraphic.Alignment = Image.UNDERLYING
                        sap.Render = PdfSignatureAppearance.SignatureRender.GraphicAndDescription
                    End If
                    sap.Acro6Layers = False
                    Dim pageRect As Rectangle = reader.GetPageSize(1)
                    'Common w, h, x value,
                    Dim w As Single = pageRect.Width
                    Dim h As Single = pageRect.Height
                    Dim rl As Single = pageRect.Left
                    Dim rr As Single = pageRect.Right
                    Dim rt As Single = pageRect.Top
                    Dim rb As Single = pageRect.Bottom
                    Dim x As Single = 0
                    Dim y As Single = 10
                    sap.SetVisibleSignature(New Rectangle(w - 200 - x, y, w - 200 - x + 200, y + 25), i, Nothing)
                    sap.Layer2Text = GetCustomSignature(cert, SignatureReason, SignatureLocation)
                    MakeSignature.SignDetached(sap, New X509Certificate2Signature(cert, "SHA-256"), chain, Nothing, Nothing, Nothing, 0, CryptoStandard.CMS)
                    cb.Close()
                    ' Exit For ends the loop as soon as the single signature is written.
                    Exit For
                End If
            End If
        Next
        ' The reader must be closed here to release the last per-page file, which the cleanup loop
        ' below moves.
        reader.Close()
        reader.Dispose()
        ' Cleanup applies only to all-pages mode: files for pages 1 to count-1 are deleted, while
        ' the last one holds every signature and is renamed to SignedCertificate.
        For i = 1 To count
            If SignatureAllPages = True Then
                If i <> count Then
                    System.IO.File.Delete(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & i.ToString & ".pdf")
                End If
                If i = count Then
                    readerR = New PdfReader(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & i.ToString & ".pdf")
                    Dim fld = readerR.AcroFields
                    documentsList = fld.GetBlankSignatureNames

                    ' File.Move refuses to overwrite, so any existing file at the target path is
                    ' deleted first; readerR is closed before the move so the source file is not
                    ' held open.
                    If My.Computer.FileSystem.FileExists(SignedCertificate) Then
                        My.Computer.FileSystem.DeleteFile(SignedCertificate)
                    End If

                    readerR.Close()
                    System.IO.File.Move(SignedCertificate.Substring(0, SignedCertificate.Length - 4) & i.ToString & ".pdf", SignedCertificate)
                End If

                If Not documentsList Is Nothing Then
                    For k = 0 To documentsList.Count - 1
                        Tmp = documentsList.Item(k).ToString
                    Next
                End If
            Else
                Dim total As Integer = count
            End If
        Next
        ' Processed is shared form state and is only incremented on the success path, never from
        ' ErrHand.
        Processed += 1
        CreateSignatureAllPages = True
        ' From here errors are ignored, so closing or disposing objects that are already closed,
        ' or never assigned in this mode, does not divert to ErrHand.
        On Error Resume Next
        reader.Close()
        reader.Dispose()
        readerR.Dispose()
        cb.Dispose()

' Finish is reached both after success and after ErrHand, releasing the stream and readers on
' either path.
Finish:
        On Error Resume Next
        Fs.Close()
        reader.Close()
        readerR.Close()
        Exit Function
' Any runtime error above lands here, shows its description and returns False; files already
' written in earlier rounds are left on disk.
ErrHand:
        CreateSignatureAllPages = False
        MsgBox(Err.Description, vbInformation)
        Resume Finish
    End Function

    ''' <summary>
    ''' Builds the multi-line text shown in the visible signature box. A Nothing certificate yields
    ''' an empty string.
    ''' </summary>
    Public Function GetCustomSignature(ByVal cert As System.Security.Cryptography.X509Certificates.X509Certificate2, ByVal strReason As String, ByVal strLocation As String) As String
        If cert Is Nothing Then
            Return ""
        End If
        Dim Name As String
        Dim result As New System.Text.StringBuilder()
        result.Append("Digitally signed by ")
        ' SimpleName with False takes the subject's name, not the issuer's.
        Name = cert.GetNameInfo(System.Security.Cryptography.X509Certificates.X509NameType.SimpleName, False)
        result.Append(Name).Append(Environment.NewLine)
        ' The date is the local clock in 24-hour form; Reason and Location lines follow only when
        ' non-empty, with no space after the colon.
        result.Append("Date: ").Append(DateTime.Now.ToString("yyyy.MM.dd HH:mm:ss IST"))
        If strReason <> "" Then
            result.Append(Environment.NewLine).Append("Reason:").Append(strReason)
        End If
        If strLocation <> "" Then
            result.Append(Environment.NewLine).Append("Location:").Append(strLocation)
        End If
        Return result.ToString()
    End Function
    ''' <summary>
    ''' Demo licenses, active or expired, are refused before anything is launched.
    ''' </summary>
    Private Sub cmdMergeUtility_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMergeUtility.Click
        On Error GoTo Errhand
        If LicenseType = GalreRen_TDS.License_Type.DEMO_EXPIRED Or LicenseType = GalreRen_TDS.License_Type.DEMO_ACTIVE Then
            MsgBox("This features available with licenced version only", vbInformation)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The quoted executable path survives spaces in the install folder; the only argument is
        ' the first four characters of txtAY. Text shorter than four characters throws and is
        ' reported by Errhand. Shell does not wait for the program, so the wait cursor is reset at
        ' Finish right after launch.
        Shell("""" & Application.StartupPath & "\GalreRenForm16MergeUtility.exe"" " & txtAY.Text.Substring(0, 4), vbNormalFocus)
Finish:
        Me.Cursor = Cursors.Default
        Exit Sub
Errhand:
        MsgBox("Error at frmForm130_16 : cmdMergeUtility_Click " & vbCrLf & Err.Description, vbInformation)
        Resume Finish
    End Sub
    ''' <summary>
    ''' Each button shows frmAssesseeIndex.btnImage's Image while hovered and goes back to that
    ''' control's BackgroundImage on leave, so all these buttons share one pair of images.
    ''' </summary>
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
    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both for the radio button losing its check and for the one gaining it,
    ''' so switching modes runs ResetForm, LoadSavedList and LoadRegister from both handlers. On
    ''' Error Resume Next lets each later step run even if an earlier one fails.
    ''' </summary>
    Private Sub radManual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radManual.CheckedChanged
        On Error Resume Next
        ResetForm(False)
        LoadSavedList()

        ' Manual mode enables New, disables generation and hides the four quarter selectors. It
        ' unlocks the period fields. When unchecked, only the period fields are relocked; the
        ' other controls are set by whichever mode becomes checked.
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

    Private Sub rad24Q_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rad24Q.CheckedChanged
        On Error Resume Next
        ResetForm(False)
        LoadSavedList()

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

            ' In 24Q mode each quarter combo defaults to index 1 when the matching quarter label
            ' on frmAssesseeIndex has text, otherwise to index 0.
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

    Private Sub radComputation_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radComputation.CheckedChanged
        On Error Resume Next
        ResetForm(False)
        LoadSavedList()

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

            ' Computation mode always starts all four quarter combos at index 0.
            cboQ1.SelectedIndex = 0
            cboQ2.SelectedIndex = 0
            cboQ3.SelectedIndex = 0
            cboQ4.SelectedIndex = 0

        End If
        LoadRegister()
    End Sub

    ''' <summary>
    ''' Regenerates certificate data for the selected assessee, assessment year and form type. It
    ''' runs the nine table checks first, and the deletes and the generation happen only after the
    ''' user confirms.
    ''' </summary>
    Private Sub btnGenerateCertificate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateCertificate.Click
        On Error GoTo Errhand

        CheckTableTDS_TRACES_AnnexureI_BIN_Details_16()
        CheckTableTDS_TRACES_AnnexureII_TDS_Details_16()
        CheckTableTDS_TRACES_Certificate_File_Traler_16()
        CheckTableTDS_TRACES_Certificate_FileHeader_16()
        CheckTableTDS_TRACES_Certificate_Info_16()
        CheckTableTDS_TRACES_Form_16_PartB()
        CheckTableTDS_TRACES_Form16_ChapVIA_Details()
        CheckTableTDS_TRACES_Form16_Deduction10_Details()
        CheckTableTDS_TRACES_Form16_Payment_Summary()

        Dim sqlstr As String
        Dim strFormType As String = ""

        ' If no mode is checked, strFormType stays empty and the deletes below target rows whose
        ' FormType is an empty string.
        If radManual.Checked = True Then
            strFormType = "16New-Manual"
        ElseIf rad24Q.Checked = True Then
            strFormType = "16New-24Q"
        ElseIf radComputation.Checked = True Then
            strFormType = "16New-Corporate"
        End If

        If MsgBox("This will delete all existing generated certificate for the selected criterion and generate the certificate freshly. " & _
            "Do you want to continue?", vbQuestion + vbYesNo) = vbYes Then
            ' Val then CStr turns any text into a number, giving 0 for non-numeric input, so the
            ' assessee number can be placed in the SQL unquoted; the year keeps only its first
            ' four characters, with single quotes doubled for the string literal.
            Dim strAssesseeNo As String = CStr(Val(lblAssesseeNo.Text))
            Dim strAY As String = Replace(Strings.Left(txtAY.Text, 4), "'", "''")

            ' The seven deletes share the same filter, so only rows for this assessee, year and
            ' form type are removed before regeneration.
            sqlstr = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & strAssesseeNo & _
                " And AY='" & strAY & "' And FormType='" & strFormType & "'"
            RunSql(sqlstr)

            sqlstr = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & strAssesseeNo & _
                " And AY='" & strAY & "' And FormType='" & strFormType & "'"
            RunSql(sqlstr)

            sqlstr = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & strAssesseeNo & _
                " And AY='" & strAY & "' And FormType='" & strFormType & "'"
            RunSql(sqlstr)

            sqlstr = "Delete From TDS_TRACES_Form_16New_PartB Where AssesseeNo=" & strAssesseeNo & _
                " And AY='" & strAY & "' And FormType='" & strFormType & "'"
            RunSql(sqlstr)

            sqlstr = "Delete From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo=" & strAssesseeNo & _
                " And AY='" & strAY & "' And FormType='" & strFormType & "'"
            RunSql(sqlstr)

            sqlstr = "Delete From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo=" & strAssesseeNo & _
                " And AY='" & strAY & "' And FormType='" & strFormType & "'"
            RunSql(sqlstr)

            sqlstr = "Delete From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo=" & strAssesseeNo & _
                " And AY='" & strAY & "' And FormType='" & strFormType & "'"
            RunSql(sqlstr)

            ' Rows are already deleted by now, so a False from GenerateCertificateFrom24Q leaves
            ' that criterion empty and skips the success message and list refresh. Any mode other
            ' than 24Q goes to the computation generator, though manual mode disables this button.
            If rad24Q.Checked = True Then
                If GenerateCertificateFrom24Q() = False Then Exit Sub
            Else
                GenerateCertificateFromComputation()
            End If

            MsgBox("Certificate Generate Successfully", vbOKOnly)
            LoadSavedList()
        End If
Finish:
        Exit Sub
Errhand:
        MsgBox("Error at frmForm130_16 : btnGenerateCertificate_Click " & vbCrLf & Err.Description, vbInformation)
        Resume Finish
    End Sub

End Class
