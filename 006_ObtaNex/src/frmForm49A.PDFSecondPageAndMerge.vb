' Fills in the second page of Form 49A as a PDF, merges it behind the first page into one file and
' opens that file, and also holds the preview button and the select-on-focus handlers.
' PopulatePANPDF2 draws form values, one character per box, plus tick images, phone digits and
' wrapped proof text over a template page, and writes Form49A_NSDL-2.pdf into the temp folder
' named after the computer with suffix -1. ExtractAndMergeForm copies the pages of
' Form49A_NSDL-1.pdf and then Form49A_NSDL-2.pdf from that folder into Form49A_NSDL-F.pdf, deletes
' both parts and opens the result. btnPreview_Click either shows a Crystal report or runs
' PopulatePANPDF1, PopulatePANPDF2 and ExtractAndMergeForm in that order, because the merge reads
' the part files the first two have written.
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.IO

Partial Friend Class frmForm49A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes part 2 of the form: it imports one template page, draws every field over it at fixed
    ''' coordinates and saves the result as Form49A_NSDL-2.pdf, which ExtractAndMergeForm later
    ''' appends after part 1.
    ''' </summary>
    Private Sub PopulatePANPDF2()

        ' Only errors raised before the On Error Resume Next below reach L1, such as a missing
        ' template or a locked output file; after that, a failing drawing call is skipped and the
        ' method goes on.
        On Error GoTo L1
        Dim iCol As Integer
        Dim iStart As Integer
        Dim strString As String
        If Not System.IO.Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-2") Then System.IO.Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-2")

        Dim strFormPDF As String
        ' The pre-printed option uses page 1 of the blank template, and the other option uses page
        ' 2 of the full form; the AddTemplate choice below must stay matched to this choice.
        If chkPreprinted.Checked = True Then
            strFormPDF = Application.StartupPath & "\Reports\Form49A_Blank.pdf"
        Else
            strFormPDF = Application.StartupPath & "\Reports\Form49A_NSDL.pdf"
        End If
        Dim strPDFExtract As String = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\Form49A_NSDL-2.pdf"
        ' The old part 2 is removed first, so if this run fails before a new one is written, the
        ' merge's File.Exists check skips part 2 rather than appending a stale page.
        If File.Exists(strPDFExtract) Then My.Computer.FileSystem.DeleteFile(strPDFExtract)

        Dim reader As New PdfReader(strFormPDF)
        ' The new document takes the size and rotation of the template's first page, so the
        ' imported page at 0,0 fills it exactly.
        Dim size As Rectangle = reader.GetPageSizeWithRotation(1)
        Dim document = New Document(size)
        Dim fs = New FileStream(strPDFExtract, FileMode.Create, FileAccess.Write)

        Dim writer = PdfWriter.GetInstance(document, fs)
        document.Open()
        Dim bf As BaseFont = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
        ' DirectContent draws on top of the page. The template is added first, so all later text
        ' and ticks appear over it.
        Dim cb As PdfContentByte = writer.DirectContent
        Dim strValue As String
        If chkPreprinted.Checked = True Then
            cb.AddTemplate(writer.GetImportedPage(reader, 1), 0, 0)
        Else
            cb.AddTemplate(writer.GetImportedPage(reader, 2), 0, 0)
        End If
        ' From here on, errors are ignored silently. A bad field leaves its boxes empty, and the
        ' document is still closed and saved at the end.
        On Error Resume Next
        cb.SetColorFill(BaseColor.BLACK)
        cb.SetFontAndSize(bf, 10)
        cb.BeginText()

        'Office Name
        iStart = 198
        ' Each boxed field draws one character per box. iStart is an Integer, so adding 14.5 is
        ' rounded to even: from 198 the boxes fall at 198, 212, 226 and so on, a step of 14.
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            ' Mid returns an empty string past the end of the text, so short values leave trailing
            ' boxes blank and characters past the 25th are not printed.
            strValue = Mid(txtOfficeName.Text.ToUpper, iCol, 1)
            ' ShowTextAligned treats ALIGN_JUSTIFIED like left alignment, so each character starts
            ' at iStart.
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 798, 0)
            iStart = iStart + 14.5
        Next

        'Office Flat
        iStart = 198
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtOffFlat.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 785, 0)
            iStart = iStart + 14.5
        Next

        'Office Premises
        iStart = 198
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtOffPremises.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 770, 0)
            iStart = iStart + 14.5
        Next

        'Office Post Office
        iStart = 198
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtOffPO.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 757, 0)
            iStart = iStart + 14.5
        Next

        'Office Taluka
        iStart = 198
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtOffTaluka.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 742, 0)
            iStart = iStart + 14.5
        Next

        'Office District
        iStart = 198
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtOffDist.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 727, 0)
            iStart = iStart + 14.5
        Next

        'Office State
        iStart = 51
        ' The state is not boxed; the whole string is drawn from x 51 on the PIN's line. Spacing
        ' is reset to 0 so that letters are not spread.
        cb.SetFontAndSize(bf, 10)
        cb.SetCharacterSpacing(0)
        strValue = txtOffState.Text.ToUpper
        cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 702, 0)

        'Office PIN
        iStart = 248
        For iCol = 1 To 6
            cb.SetFontAndSize(bf, 10)
            ' PIN digits are taken as typed, without upper-casing, into six boxes from x 248.
            strValue = Mid(txtOffPIN.Text, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 702, 0)
            iStart = iStart + 14.5
        Next

        'Office Country
        iStart = iStart + 14.5
        ' iStart leaves the PIN loop at 332 (248 plus six steps of 14), and the extra step above
        ' makes 346.5, rounded to 346, so the fixed text starts one box after the last PIN digit.
        cb.SetFontAndSize(bf, 10)
        cb.SetCharacterSpacing(0)
        strValue = "INDIA"
        cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 702, 0)

        ' The two address options are checked separately. Each sets the shared img position just
        ' before AddImage, because the image is placed wherever its absolute position was last
        ' set.
        If optCommAddr1.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(251, 686)
            cb.AddImage(img)
        End If

        If optCommAddr2.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(358, 686)
            cb.AddImage(img)
        End If

        cb.SetFontAndSize(bf, 10)
        strValue = txtCountryCode.Text.Trim
        ' The text is right-aligned at x 127 with character spacing 10, so the last digit ends at
        ' the same place whatever the length and the earlier digits spread leftwards into their
        ' boxes. Character spacing stays in effect until it is set again, which is why it is set
        ' before each of these fields.
        cb.SetCharacterSpacing(10)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, strValue, 127, 645, 0)

        cb.SetFontAndSize(bf, 10)
        strValue = txtSTDCode.Text.Trim
        cb.SetCharacterSpacing(9)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, strValue, 240, 645, 0)

        cb.SetFontAndSize(bf, 10)
        strValue = txtPhone.Text.Trim
        cb.SetCharacterSpacing(9)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, strValue, 440, 645, 0)

        cb.SetFontAndSize(bf, 10)
        strValue = txtEmail.Text
        ' Spacing goes back to 0 so the email is drawn as ordinary text.
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, 88, 632, 0)

        ' Each status checkbox is tested on its own, so several checked boxes give several ticks;
        ' nothing here enforces a single choice.
        If chkGovernment.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(458, 600)
            cb.AddImage(img)
        End If

        If chkAOP.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(458, 585)
            cb.AddImage(img)
        End If

        If chkLtdPartnership.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(458, 570)
            cb.AddImage(img)
        End If
        'PartnershipFirm
        If chkPartnershipFirm.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(338, 586)
            cb.AddImage(img)
        End If
        'AJP
        If chkAJP.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(338, 570)
            cb.AddImage(img)
        End If
        'Company
        If chkCompany.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(238, 588)
            cb.AddImage(img)
        End If
        'LocalAuthority
        If chkLocalAuthority.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(238, 570)
            cb.AddImage(img)
        End If
        'HUF
        If chkHUF.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(123, 586)
            cb.AddImage(img)
        End If
        'BOI
        If chkBOI.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(123, 570)
            cb.AddImage(img)
        End If
        'Individual
        If chkIndividual.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(48, 588)
            cb.AddImage(img)
        End If
        'Trusts
        If chkTrusts.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(48, 570)
            cb.AddImage(img)
        End If
        'Registration Number
        cb.SetCharacterSpacing(0)
        iStart = 50
        ' Thirty boxes from x 50 at steps of 14, so the last character is drawn at x 456.
        For iCol = 1 To 30
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtRegNo.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 538, 0)
            iStart = iStart + 14.5
        Next

        'Adhar card no.
        iStart = 240
        For iCol = 1 To 12
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtAdharCardNumber.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 512, 0)
            iStart = iStart + 14.5
        Next

        'Virtual Id
        iStart = 155
        ' With an odd start the rounding alternates: 155, then 169.5 rounded to 170, then 184.5
        ' rounded to 184, then 198, so the first gap is 15 and later gaps are 14.
        For iCol = 1 To 28
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtAadharId.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 485, 0)
            iStart = iStart + 14.5
        Next

        'Name as per aadhar
        iStart = 198
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtAadharName.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 463, 0)
            iStart = iStart + 14.5
        Next

        'Put logic for printing in second line
        Dim iStartPos As Integer
        ' Names longer than 25 characters continue on lower lines from the same left edge. For a
        ' 60-character name, characters 1–25 go at y 463, 26–50 at y 450 (iStartPos is capped at
        ' 50), and 51–60 at y 435; a 30-character name fills only 26–30 on the second line.
        If txtAadharName.Text.Length > 25 Then
            iStart = 198
            If txtAadharName.Text.Length > 50 Then
                iStartPos = 50
            Else
                iStartPos = txtAadharName.Text.Length
            End If
            For iCol = 26 To iStartPos
                cb.SetFontAndSize(bf, 10)
                strValue = Mid(txtAadharName.Text.ToUpper, iCol, 1)
                cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 450, 0)
                iStart = iStart + 14.5
            Next
        End If

        If txtAadharName.Text.Length > 50 Then
            iStart = 198
            ' This third line has no upper bound, so every character after the 50th keeps moving
            ' right by 14.
            For iCol = 51 To txtAadharName.Text.Length
                cb.SetFontAndSize(bf, 10)
                strValue = Mid(txtAadharName.Text.ToUpper, iCol, 1)
                cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 435, 0)
                iStart = iStart + 14.5
            Next
        End If

        'Salary
        If chkSalary.Checked = True Then
            ' Income-source ticks are independent checks, each moving the shared img before adding
            ' it.
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(35, 405)
            cb.AddImage(img)
        End If

        'Business
        If chkBusiness.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(35, 390)
            cb.AddImage(img)
        End If

        'House
        If chkHouse.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(35, 375)
            cb.AddImage(img)
        End If

        'CapitalGain
        If chkCapitalGain.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(445, 405)
            cb.AddImage(img)
        End If

        'Other Source
        If chkOtherSource.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(445, 390)
            cb.AddImage(img)
        End If

        'No Income
        If chkNoIncone.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(445, 375)
            cb.AddImage(img)
        End If

        'Business Code
        iStart = 295
        For iCol = 1 To 2
            cb.SetFontAndSize(bf, 10)
            ' Only the first two characters of the combo text are printed, one per box at x 295
            ' and 310 (295 plus 14.5, rounded to even).
            strValue = Mid(Strings.Left(cboBussCode.Text.ToUpper, 2), iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 390, 0)
            iStart = iStart + 14.5
        Next

        'Rep Prefix1
        If chkRepPrefix1.Checked = True Then
            ' Each representative prefix option puts a tick at its own x on y 313; the checks are
            ' independent.
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(195, 313)
            cb.AddImage(img)
        End If

        'Rep Prefix2
        If chkRepPrefix2.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(248, 313)
            cb.AddImage(img)
        End If
        'Rep Prefix3
        If chkRepPrefix3.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(298, 313)
            cb.AddImage(img)
        End If
        'Rep Prefix4
        If chkRepPrefix4.Checked = True Then
            cb.SetFontAndSize(bf, 10)
            img.SetAbsolutePosition(353, 313)
            cb.AddImage(img)
        End If

        'Representative Last Name
        iStart = 198
        ' The representative name and address fields use the same 25-box layout from x 198 as the
        ' office address, on their own y values.
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtRepLastName.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 298, 0)
            iStart = iStart + 14.5
        Next

        'Representative First Name
        iStart = 198
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtRepFirstName.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 283, 0)
            iStart = iStart + 14.5
        Next

        'Representative Middle Name
        iStart = 198
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtRepMiddleName.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 270, 0)
            iStart = iStart + 14.5
        Next

        'Representative Flat
        iStart = 198
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtRepFlat.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 240, 0)
            iStart = iStart + 14.5
        Next

        'Representative Premises
        iStart = 198
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtRepPremises.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 225, 0)
            iStart = iStart + 14.5
        Next

        'Representative Post Office
        iStart = 198
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtRepPO.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 213, 0)
            iStart = iStart + 14.5
        Next

        'Representative Taluka
        iStart = 198
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtRepTaluka.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 197, 0)
            iStart = iStart + 14.5
        Next

        'Representative District
        iStart = 198
        For iCol = 1 To 25
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtRepDist.Text.ToUpper, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 183, 0)
            iStart = iStart + 14.5
        Next

        'Representative State
        iStart = 51
        cb.SetFontAndSize(bf, 10)
        cb.SetCharacterSpacing(0)
        ' Like the office state, printed as one string on the representative PIN's line.
        strValue = txtRepState.Text.ToUpper
        cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 160, 0)

        'Representative PIN
        iStart = 248
        For iCol = 1 To 6
            cb.SetFontAndSize(bf, 10)
            strValue = Mid(txtRepPIN.Text, iCol, 1)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, iStart, 160, 0)
            iStart = iStart + 14.5
        Next


        'Verification Text
        cb.SetFontAndSize(bf, 8)
        ' The verification name, capacity and place are printed whole at size 8, without per-box
        ' splitting.
        cb.SetCharacterSpacing(0)
        strValue = txtName.Text.ToUpper
        cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, 65, 85, 0)
        cb.SetFontAndSize(bf, 8)
        cb.SetCharacterSpacing(0)
        strValue = txtCapacity.Text.ToUpper
        cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, 378, 85, 0)
        cb.SetFontAndSize(bf, 8)
        cb.SetCharacterSpacing(0)
        strValue = txtPlace.Text.ToUpper
        cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, 93, 55, 0)

        ' The date is printed only when the masked text parses. Its eight digits in day-month-year
        ' order are spread into boxes by spacing 10, and an empty or invalid entry leaves the
        ' boxes blank.
        If IsDate(mskVerifyDate.Text) Then
            cb.SetFontAndSize(bf, 8)
            cb.SetCharacterSpacing(10)
            strValue = CDate(mskVerifyDate.Text).ToString("ddMMyyyy")
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strValue, 93, 30, 0)
        End If

        'Details of Proof
        Dim iYPos As Long
        Dim par As Paragraph

        iYPos = 140
        ' The proof descriptions may be long, so they are laid out with ColumnText, which wraps
        ' them inside a rectangle instead of drawing a single line.
        Dim columnText3 As ColumnText = New ColumnText(cb)
        cb.SetFontAndSize(bf, 5.5)
        cb.SetCharacterSpacing(0)
        strValue = cboProofIdentity.Text
        par = New Paragraph(strValue)
        par.Font.Size = 5.5
        par.SpacingAfter = 0
        par.SpacingBefore = 0
        par.KeepTogether = True
        ' ColumnText orders the corners itself, so this column runs from x 120 to 270 and from y 0
        ' up to 140; text starts at the top with a leading of 5 and wraps within a width of 150.
        ' The paragraph's own font size of 5.5 sets the glyph size.
        columnText3.SetSimpleColumn(par, 120, iYPos, 270, 0, 5, 0)
        columnText3.Go()

        columnText3 = New ColumnText(cb)
        cb.SetFontAndSize(bf, 5.5)
        cb.SetCharacterSpacing(0)
        strValue = cboProofAddress.Text
        par = New Paragraph(strValue)
        par.Font.Size = 5.5
        par.SpacingAfter = 0
        par.SpacingBefore = 0
        par.KeepTogether = True
        ' The address proof uses the same top edge as the identity proof, in a column from x 345
        ' to 505.
        columnText3.SetSimpleColumn(par, 345, iYPos, 505, 0, 5, 0)
        columnText3.Go()

        'Proof of Date of Birth
        iYPos = 126
        Dim columnText2 As ColumnText = New ColumnText(cb)
        cb.SetFontAndSize(bf, 5.5)
        cb.SetCharacterSpacing(0)
        strValue = cboDOBProof.Text
        par = New Paragraph(strValue)
        par.Font.Size = 5.5
        par.SpacingAfter = 0
        par.SpacingBefore = 0
        par.KeepTogether = True
        ' The date-of-birth proof starts lower, at 126, in a column from x 134 to 295.
        columnText2.SetSimpleColumn(par, 134, iYPos, 295, 0, 5, 0)
        columnText2.Go()

        ' The text block is ended before the document is closed; closing the document finishes
        ' writing part 2, and closing the reader then releases the template file.
        cb.EndText()
        document.Close()
        fs.Close()
        reader.Close()
        Exit Sub
L1:
        ' Shows only setup failures; the part 2 file may then be missing, and the merge skips it.
        MsgBox("PopulatePANPDF2 : " & Err.Description)
    End Sub

    ''' <summary>
    ''' Builds the final file from the part files: every page of part 1, then every page of part 2
    ''' if present, copied unchanged through PdfCopy into Form49A_NSDL-F.pdf, which is then opened.
    ''' </summary>
    Public Sub ExtractAndMergeForm()

        Dim pdfNumber As Integer
        Dim newFile As String
        Dim formPDF As String = String.Empty
        Dim totPages As Integer
        Dim reader As PdfReader = Nothing
        Dim sourceDocument As Document = Nothing
        Dim pdfCopyProvider As PdfCopy = Nothing
        Dim importedPage As PdfImportedPage = Nothing
        Dim mergeStream As System.IO.FileStream = Nothing
        On Error GoTo L1
        ' The folder that holds both parts and the merged output is created on demand.
        If Not System.IO.Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1") Then System.IO.Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")

        Dim outputPdfName As String = Application.StartupPath & "\Reports\Form49A_NSDL.pdf"
        newFile = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\Form49A_NSDL-1.pdf"
        ' FileMode.Create below overwrites this file on each run; if it is still open elsewhere,
        ' creating it fails and L1 reports the error.
        Dim mergeFile As String = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\Form49A_NSDL-F.pdf"

        formPDF = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\Form49A_NSDL-1.pdf"
        ' A missing part 1 raises an error here. The message is shown and Resume L2 leaves before
        ' the merged file is created.
        reader = New PdfReader(formPDF)
        totPages = reader.NumberOfPages

        ' The merged document starts with the size of part 1's first page.
        sourceDocument = New Document(reader.GetPageSizeWithRotation(1))
        mergeStream = New System.IO.FileStream(mergeFile, System.IO.FileMode.Create)
        pdfCopyProvider = New PdfCopy(sourceDocument, mergeStream)
        sourceDocument.Open()

        ' All pages of part 1 are copied in order before part 2.
        For pdfNumber = 1 To totPages
            importedPage = pdfCopyProvider.GetImportedPage(reader, pdfNumber)
            pdfCopyProvider.AddPage(importedPage)
        Next
        reader.Close()

        ' This loop runs once, for part 2 only. If that file is absent, the merged file holds part
        ' 1 alone.
        For pdfNumber = 2 To 2
            formPDF = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\Form49A_NSDL-" & pdfNumber.ToString & ".pdf"
            If File.Exists(formPDF) = True Then
                reader = New PdfReader(formPDF)
                totPages = reader.NumberOfPages
                ' The page size is switched to part 2's first page before its pages are added.
                sourceDocument.SetPageSize(reader.GetPageSizeWithRotation(1))
                For iCol As Integer = 1 To totPages
                    importedPage = pdfCopyProvider.GetImportedPage(reader, iCol)
                    pdfCopyProvider.AddPage(importedPage)
                Next
                reader.Close()
            End If
        Next
        ' Closing the document finishes the merged file; the parts are deleted only after this,
        ' once their pages have been copied.
        sourceDocument.Close()

        ' Both parts are deleted so that the next preview starts with no leftover part files.
        For pdfNumber = 1 To 2
            formPDF = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\Form49A_NSDL-" & pdfNumber.ToString & ".pdf"
            If File.Exists(formPDF) = True Then
                My.Computer.FileSystem.DeleteFile(formPDF)
            End If
        Next

        On Error Resume Next
        ' Explorer opens the merged file with its associated viewer; a failure to launch it is
        ' ignored.
        Shell("explorer """ & mergeFile & """", vbMaximizedFocus)
L0:
        ' On success the method leaves here without the cleanup block, because the reader and the
        ' document are already closed.
        Exit Sub
L1:
        MsgBox("ExtractAndMergeForm : " & Err.Description)
        ' Resume L2 clears the error and releases whatever was opened before leaving.
        Resume L2
L2:
        On Error Resume Next
        ' Each object is closed only if it was created before the error; Resume Next lets cleanup
        ' go on if a close call fails.
        If sourceDocument IsNot Nothing Then sourceDocument.Close()
        If reader IsNot Nothing Then reader.Close()
        If mergeStream IsNot Nothing Then mergeStream.Close()
    End Sub

    ''' <summary>
    ''' Shows the form in one of two ways: the old layout as a Crystal report in the preview window,
    ''' or the new layout as a generated and merged PDF.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1

        ' The block applies only when both flags match; then ETDS_STANDARD products are stopped
        ' with a message and all others go on.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then

            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If


        If chkOldForm.Checked = True Then
            If blnMarginChange = True Then
                ' Margins are stored only when blnMarginChange is set, before the report uses
                ' them.
                Call AddUpdateMargin("Form49A", Val(txtLeft.Text), Val(txtTop.Text))
            End If

            ' Any earlier report is closed and disposed before a new one is loaded.
            If Report.ReportToView IsNot Nothing Then
                Report.ReportToView.Close()
                Report.ReportToView.Dispose()
            End If
            Report.ReportToView = Nothing
            Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Report.ReportToView.Load(Application.StartupPath & "\Reports\Form49A.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            Populate49A()
            Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

            Dim pgMargin As CrystalDecisions.Shared.PageMargins
            ' The entered values are scaled by 56.7, so an entry of 10 gives a margin of 567.
            pgMargin.leftMargin = Val(txtLeft.Text) * 56.7
            pgMargin.topMargin = Val(txtTop.Text) * 56.7
            Report.ReportToView.PrintOptions.ApplyPageMargins(pgMargin)

            frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
            frmPreview.Show()
        Else
            ' The order matters: both parts must be written before ExtractAndMergeForm reads them.
            ' Each of the three reports its own errors, so a failure in one does not stop the
            ' next.
            PopulatePANPDF1()
            PopulatePANPDF2()
            ExtractAndMergeForm()
        End If


L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm49A : btnPreview_Click " & vbCrLf & Err.Description, vbInformation)
        ' After the message, Resume clears the error and leaves through L0.
        Resume L0
    End Sub

    ''' <summary>
    ''' Each of these focus handlers selects the whole text, so typing replaces the current value
    ''' instead of adding to it.
    ''' </summary>
    Private Sub txtAbbreviation_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAbbreviation.GotFocus
        txtAbbreviation.SelectAll()
    End Sub

    Private Sub txtAdharCardNumber_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAdharCardNumber.GotFocus
        txtAdharCardNumber.SelectAll()
    End Sub

    Private Sub txtAONo_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAONo.GotFocus
        txtAONo.SelectAll()
    End Sub

    Private Sub txtAOType_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAOType.GotFocus
        txtAOType.SelectAll()
    End Sub

    Private Sub txtAreaCode_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAreaCode.GotFocus
        txtAreaCode.SelectAll()
    End Sub

    Private Sub txtCapacity_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCapacity.GotFocus
        txtCapacity.SelectAll()
    End Sub

    Private Sub txtCountryCode_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCountryCode.GotFocus
        txtCountryCode.SelectAll()
    End Sub

    Private Sub txtEmail_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmail.GotFocus
        txtEmail.SelectAll()
    End Sub

    Private Sub txtFatherFirstName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFatherFirstName.GotFocus
        txtFatherFirstName.SelectAll()
    End Sub

    Private Sub txtFatherLastName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFatherLastName.GotFocus
        txtFatherLastName.SelectAll()
    End Sub

    Private Sub txtFatherMiddleName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFatherMiddleName.GotFocus
        txtFatherMiddleName.SelectAll()
    End Sub

    ''' <summary>
    ''' This field uses the Enter event instead of GotFocus, with the same select-all effect.
    ''' </summary>
    Private Sub txtFirstName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFirstName.Enter
        txtFirstName.SelectAll()
    End Sub

    Private Sub txtLastName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLastName.GotFocus
        txtLastName.SelectAll()
    End Sub

    Private Sub txtLeft_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub

    Private Sub txtMiddleName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMiddleName.GotFocus
        txtMiddleName.SelectAll()
    End Sub

    Private Sub txtMotherFirstName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMotherFirstName.GotFocus
        txtMotherFirstName.SelectAll()
    End Sub

    Private Sub txtMotherLastName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMotherLastName.GotFocus
        txtMotherLastName.SelectAll()
    End Sub

    Private Sub txtMotherMiddleName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMotherMiddleName.GotFocus
        txtMotherMiddleName.SelectAll()
    End Sub

    Private Sub txtName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub

    Private Sub txtOffDist_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOffDist.GotFocus
        txtOffDist.SelectAll()
    End Sub

    Private Sub txtOffFlat_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOffFlat.GotFocus
        txtOffFlat.SelectAll()
    End Sub

    Private Sub txtOfficeName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOfficeName.GotFocus
        txtOfficeName.SelectAll()
    End Sub

    Private Sub txtOffPIN_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOffPIN.GotFocus
        txtOffPIN.SelectAll()
    End Sub

    Private Sub txtOffPO_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOffPO.GotFocus
        txtOffPO.SelectAll()
    End Sub

    Private Sub txtOffPremises_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOffPremises.GotFocus
        txtOffPremises.SelectAll()
    End Sub

    Private Sub txtOffState_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOffState.GotFocus
        txtOffState.SelectAll()
    End Sub

    Private Sub txtOffTaluka_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOffTaluka.GotFocus
        txtOffTaluka.SelectAll()
    End Sub

    Private Sub txtOthFirstName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOthFirstName.GotFocus
        txtOthFirstName.SelectAll()
    End Sub

    Private Sub txtOthLastName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOthLastName.GotFocus
        txtOthLastName.SelectAll()
    End Sub

    Private Sub txtOthMiddleName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOthMiddleName.GotFocus
        txtOthMiddleName.SelectAll()
    End Sub

    Private Sub txtPhone_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPhone.GotFocus
        txtPhone.SelectAll()
    End Sub

    Private Sub txtPlace_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPlace.GotFocus
        txtPlace.SelectAll()
    End Sub

    Private Sub txtRangeCode_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRangeCode.GotFocus
        txtRangeCode.SelectAll()
    End Sub

    Private Sub txtRegNo_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRegNo.GotFocus
        txtRegNo.SelectAll()
    End Sub

    Private Sub txtRepDist_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRepDist.GotFocus
        txtRepDist.SelectAll()
    End Sub

    Private Sub txtRepFirstName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRepFirstName.GotFocus
        txtRepFirstName.SelectAll()
    End Sub

    Private Sub txtRepFlat_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRepFlat.GotFocus
        txtRepFlat.SelectAll()
    End Sub

    Private Sub txtRepLastName_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRepLastName.GotFocus
        txtRepLastName.SelectAll()
    End Sub

End Class
