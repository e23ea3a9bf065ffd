' Fills page one of a PDF form template with values from the controls of frmITR1 and saves the
' result as a new PDF in a per-computer folder under Temp beside the executable. PopulateITRV
' reads the template with iTextSharp and copies its first page as the background of a new document
' of the same size. It then draws text directly on top at fixed page coordinates. Most text fields
' are split into single characters, and a Select Case on each character's index places it in its
' own box. Amounts are read with Val and right-aligned into twelve boxes, and combo-box choices
' appear as an enlarged period used as a filled dot. The output is overwritten on every call and
' is finished only when the document, stream and reader are closed at the end.
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no parameters and returns nothing: every value is read from the form's controls at the
    ''' moment of the call, and the results are the output folder and itrvF.pdf on disk. Positions
    ''' are in PDF points from the page's bottom-left corner, so a larger y is higher on the page;
    ''' the drawn rows run from baseline 407 near the top down to 67. Nothing here catches
    ''' exceptions, so a missing template or an output file held open elsewhere raises straight to
    ''' the caller.
    ''' </summary>
    Private Sub PopulateITRV()

        ' The output folder is named after SystemInformation.ComputerName, so several machines
        ' running from one shared startup folder each write to their own subfolder.
        ' CreateDirectory also creates the Temp parent when that is missing, which is why one
        ' existence check on the full path is enough.
        If Not System.IO.Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName) Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName)
        End If

        Dim Pdffilename As String
        Dim newFile As String
        ' The template sits in the ITR folder beside the executable. Only its first page is used,
        ' and every coordinate below is tied to that page's printed layout, so a template with a
        ' different layout means revisiting each x and y value in this method.
        Pdffilename = Application.StartupPath & "\ITR\itrv_2015.pdf"
        ' The output name is fixed, so each call replaces the file written by the previous call on
        ' the same computer; a viewer still holding that file open makes the FileStream below
        ' fail.
        newFile = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\itrvF.pdf"


        ' Despite its name, file holds whichever string is being drawn at the moment and is
        ' reassigned before each field; i is the character index shared by every loop below.
        Dim file As String
        Dim i As Integer


        ' Constructing the reader opens and parses the template at once, so a missing or
        ' unreadable template raises here, before the output file is created.
        Dim reader As PdfReader
        'Set Pdf reader object
        'NewFile will be the final output of the PDF on a specified path
        reader = New PdfReader(Pdffilename)
        Dim size As iTextSharp.text.Rectangle
        ' The new document takes the size of page one with its rotation applied, so the blank page
        ' it creates matches the template page imported onto it.
        size = reader.GetPageSizeWithRotation(1)
        Dim pdfdoc As Document
        'Set document PDF path object
        pdfdoc = New Document(size)
        ' FileMode.Create truncates an existing itrvF.pdf or creates a new one; with write-only
        ' access nothing from the old file survives.
        Dim fs As New System.IO.FileStream(newFile, System.IO.FileMode.Create, System.IO.FileAccess.Write)
        ' GetInstance binds the writer to both the document and the stream; the document is opened
        ' only after this binding and before any content is added, the order iTextSharp needs.
        Dim writer As PdfWriter
        'Set PDF writer object
        writer = PdfWriter.GetInstance(pdfdoc, fs)
        'set new PDF to open
        pdfdoc.Open()

        'add font to pdf content
        Dim bf As BaseFont
        ' Helvetica Bold is one of the standard PDF fonts, so NOT_EMBEDDED keeps the file small
        ' and the viewer supplies the glyphs. CP1252 limits the drawable characters to that
        ' Windows Latin code page, so text typed into the form outside it has no glyph in this
        ' encoding.
        bf = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)

        Dim cb As PdfContentByte
        ' DirectContent draws above the page's normal content. The imported background is added to
        ' it first and the text afterwards, so the text lands on top of the template; the same cb
        ' receives every draw call in this method.
        cb = writer.DirectContent
        Dim page As PdfImportedPage


        ' Page 1 of the template is imported and placed at the origin with no scaling, so the
        ' template's printed boxes and the coordinates used below line up one to one.
        page = writer.GetImportedPage(reader, 1)
        cb.AddTemplate(page, 0, 0)

        ' The fill colour is set once and never changed, so every glyph below, including the dot
        ' marks and minus signs, is drawn in black.
        cb.SetColorFill(BaseColor.BLACK)
        ' The 10-point size set here is replaced by 5 points before any text is drawn, so it has
        ' no visible effect; most field blocks set their own size before drawing.
        cb.SetFontAndSize(bf, 10)
        ' Opens the text object that every ShowTextAligned call below writes into; it stays open
        ' until the single EndText after the last field, so any field added after that EndText
        ' would need its own BeginText and EndText pair.
        cb.BeginText()

        cb.SetFontAndSize(bf, 5)
        ' The three name parts are joined with single spaces and drawn as one line, not boxed. An
        ' empty middle name still contributes both separators, so first name A, blank middle and
        ' last name B give "A  B" with two spaces. Nothing is cut, so a long name just runs
        ' further right.
        file = txtFirstName.Text & " " & txtMiddleName.Text & " " & txtLastName.Text
        ' Character spacing 0 keeps glyphs at their natural width; it is reset before most blocks,
        ' which matters only if some block sets a non-zero spacing.
        cb.SetCharacterSpacing(0)
        ' The combined name is drawn at x 93 on baseline 407, the highest text on the page.
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 93, 407, 0)

        ' At 22.5 points a period becomes a dot large enough to fill a small box on the form; the
        ' same technique marks the sex and return-code choices below. This mark at x 84, y 400 is
        ' drawn on every output, whatever the form holds.
        cb.SetFontAndSize(bf, 22.5)
        file = "."
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 84, 400, 0)

        cb.SetFontAndSize(bf, 5)
        ' Strings.Left keeps at most 26 characters and returns the whole string when it is
        ' shorter, so the loop runs once per kept character. The x positions step by 5 to 7 points
        ' instead of a fixed pitch, so they are listed case by case rather than computed; for
        ' example "ABC" puts A at x 50, B at 56 and C at 61, all on baseline 381. An empty first
        ' name draws nothing because the loop runs from 0 to -1.
        file = Strings.Left(txtFirstName.Text, 26)
        cb.SetCharacterSpacing(0)
        For i = 0 To file.Length - 1
            ' Substring(i, 1) takes exactly one character, and the loop bound of Length - 1 keeps
            ' it inside the string.
            Dim str As String = file.Substring(i, 1)
            ' Each case pairs one character index with one box. ALIGN_LEFT starts the glyph at the
            ' given x on the given baseline, and the final 0 means no rotation.
            Select Case i
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 50, 381, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 56, 381, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 61, 381, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 67, 381, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 73, 381, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 79, 381, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 84, 381, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 89, 381, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 96, 381, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 101, 381, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 107, 381, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 113, 381, 0)
                Case 12
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 118, 381, 0)
                Case 13
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 124, 381, 0)
                Case 14
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 130, 381, 0)
                Case 15
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 136, 381, 0)
                Case 16
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 141, 381, 0)
                Case 17
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 147, 381, 0)
                Case 18
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 153, 381, 0)
                Case 19
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 158, 381, 0)
                Case 20
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 164, 381, 0)
                Case 21
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 171, 381, 0)
                Case 22
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 176, 381, 0)
                Case 23
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 182, 381, 0)
                Case 24
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 187, 381, 0)
                Case 25
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 192, 381, 0)
            End Select

        Next

        cb.SetFontAndSize(bf, 5)
        ' The middle-name row continues on baseline 381 to the right of the first-name boxes,
        ' starting at x 198. Left keeps up to 26 characters, but cases exist only for indexes 0 to
        ' 19, so characters from the 21st on match no case and are not drawn.
        file = Strings.Left(txtMiddleName.Text, 26)
        cb.SetCharacterSpacing(0)
        For i = 0 To file.Length - 1
            Dim str As String = file.Substring(i, 1)
            Select Case i
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 198, 381, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 204, 381, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 209, 381, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 215, 381, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 221, 381, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 227, 381, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 233, 381, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 239, 381, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 245, 381, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 249, 381, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 381, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 261, 381, 0)
                Case 12
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 266, 381, 0)
                Case 13
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 272, 381, 0)
                Case 14
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 278, 381, 0)
                Case 15
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 284, 381, 0)
                Case 16
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 290, 381, 0)
                Case 17
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 296, 381, 0)
                Case 18
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 302, 381, 0)
                Case 19
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 381, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' The last name starts a new row on baseline 365. Its first 26 boxes reuse the first-name
        ' row's x positions, and boxes 27 to 31 reuse the first five middle-name positions, x 198
        ' to 221, giving 31 boxes, the same as the Left limit of 31.
        file = Strings.Left(txtLastName.Text, 31)
        cb.SetCharacterSpacing(0)
        For i = 0 To file.Length - 1
            Dim str As String = file.Substring(i, 1)
            Select Case i
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 50, 365, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 56, 365, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 61, 365, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 67, 365, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 73, 365, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 79, 365, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 84, 365, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 89, 365, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 96, 365, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 101, 365, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 107, 365, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 113, 365, 0)
                Case 12
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 118, 365, 0)
                Case 13
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 124, 365, 0)
                Case 14
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 130, 365, 0)
                Case 15
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 136, 365, 0)
                Case 16
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 141, 365, 0)
                Case 17
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 147, 365, 0)
                Case 18
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 153, 365, 0)
                Case 19
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 158, 365, 0)
                Case 20
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 164, 365, 0)
                Case 21
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 171, 365, 0)
                Case 22
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 176, 365, 0)
                Case 23
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 182, 365, 0)
                Case 24
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 187, 365, 0)
                Case 25
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 192, 365, 0)
                Case 26
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 198, 365, 0)
                Case 27
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 204, 365, 0)
                Case 28
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 209, 365, 0)
                Case 29
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 215, 365, 0)
                Case 30
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 221, 365, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' The PAN is upper-cased but not truncated, and it shares baseline 365 with the last name,
        ' starting at x 233 just right of the last-name boxes. Its ten boxes use an even 8-point
        ' pitch from 233 to 305; a character past the tenth matches no case and is skipped, and a
        ' shorter value leaves the trailing boxes empty.
        file = txtPAN.Text.ToUpper
        cb.SetCharacterSpacing(0)
        For i = 0 To file.Length - 1
            Dim str As String = file.Substring(i, 1)
            Select Case i
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 233, 365, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 241, 365, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 249, 365, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 257, 365, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 265, 365, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 273, 365, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 281, 365, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 289, 365, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 297, 365, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 305, 365, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 22.5)
        file = "."
        cb.SetCharacterSpacing(0)
        ' SelectedIndex 0 marks the box at x 49 and 1 marks the box at x 67. Any other index,
        ' including -1 when nothing is selected, draws no mark. The meaning of each index depends
        ' on the order of the items in cboSex, so reordering that list moves the mark.
        If cboSex.SelectedIndex = 0 Then
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 49, 348, 0)
        ElseIf cboSex.SelectedIndex = 1 Then
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 67, 348, 0)
        End If

        ' IsDate guards CDate, so text that cannot be read as a date, such as an unfilled mask,
        ' leaves the date boxes blank instead of throwing. Both functions parse with the current
        ' culture, so the same typed text can give different days and months on machines with
        ' different regional settings.
        If IsDate(mskDOB.Text) Then
            cb.SetFontAndSize(bf, 5)
            ' ddMMyyyy pads each part with leading zeros, giving eight digits for the eight boxes.
            ' 5 March 1990 becomes 05031990, which puts the first 0 at x 94 and the last 0 at x
            ' 150 on an 8-point pitch.
            file = CDate(mskDOB.Text).ToString("ddMMyyyy")
            cb.SetCharacterSpacing(0)
            For i = 0 To file.Length - 1
                Dim str As String = file.Substring(i, 1)
                Select Case i
                    Case 0
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 94, 348, 0)
                    Case 1
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 102, 348, 0)
                    Case 2
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 110, 348, 0)
                    Case 3
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 118, 348, 0)
                    Case 4
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 126, 348, 0)
                    Case 5
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 134, 348, 0)
                    Case 6
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 142, 348, 0)
                    Case 7
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 150, 348, 0)
                End Select
            Next
        End If

        cb.SetFontAndSize(bf, 5)
        ' The ward text is drawn as one string at x 162 on the date-of-birth baseline, with no
        ' boxes and no length limit, so a long value extends to the right. This block sets no
        ' character spacing and relies on the 0 already in effect.
        file = txtWard.Text.ToUpper
        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 162, 348, 0)

        cb.SetFontAndSize(bf, 5)
        ' txtFlat is upper-cased and cut to 31 characters, but only indexes 0 to 23 have boxes, x
        ' 50 to 182 on baseline 330, so the 25th to 31st characters are not drawn.
        file = Strings.Left(txtFlat.Text.ToUpper, 31)
        cb.SetCharacterSpacing(0)
        For i = 0 To file.Length - 1
            Dim str As String = file.Substring(i, 1)
            Select Case i
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 50, 330, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 56, 330, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 61, 330, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 67, 330, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 73, 330, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 79, 330, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 84, 330, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 89, 330, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 96, 330, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 101, 330, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 107, 330, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 113, 330, 0)
                Case 12
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 118, 330, 0)
                Case 13
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 124, 330, 0)
                Case 14
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 130, 330, 0)
                Case 15
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 136, 330, 0)
                Case 16
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 141, 330, 0)
                Case 17
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 147, 330, 0)
                Case 18
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 153, 330, 0)
                Case 19
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 158, 330, 0)
                Case 20
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 164, 330, 0)
                Case 21
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 171, 330, 0)
                Case 22
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 176, 330, 0)
                Case 23
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 182, 330, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtPremises continues baseline 330 in 22 boxes from x 187 to 307; the Left limit of 22
        ' equals the number of cases, so every kept character has a box.
        file = Strings.Left(txtPremises.Text.ToUpper, 22)
        cb.SetCharacterSpacing(0)
        For i = 0 To file.Length - 1
            Dim str As String = file.Substring(i, 1)
            Select Case i
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 187, 330, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 192, 330, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 198, 330, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 204, 330, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 209, 330, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 215, 330, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 221, 330, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 227, 330, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 233, 330, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 239, 330, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 245, 330, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 251, 330, 0)
                Case 12
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 330, 0)
                Case 13
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 261, 330, 0)
                Case 14
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 266, 330, 0)
                Case 15
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 272, 330, 0)
                Case 16
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 278, 330, 0)
                Case 17
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 284, 330, 0)
                Case 18
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 290, 330, 0)
                Case 19
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 296, 330, 0)
                Case 20
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 302, 330, 0)
                Case 21
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 330, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtRoad starts the next row on baseline 315 with 18 boxes at the same x positions as the
        ' first eighteen name boxes; the Left limit of 18 equals the case count.
        file = Strings.Left(txtRoad.Text.ToUpper, 18)
        cb.SetCharacterSpacing(0)
        For i = 0 To file.Length - 1
            Dim str As String = file.Substring(i, 1)
            Select Case i
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 50, 315, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 56, 315, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 61, 315, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 67, 315, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 73, 315, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 79, 315, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 84, 315, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 89, 315, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 96, 315, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 101, 315, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 107, 315, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 113, 315, 0)
                Case 12
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 118, 315, 0)
                Case 13
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 124, 315, 0)
                Case 14
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 130, 315, 0)
                Case 15
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 136, 315, 0)
                Case 16
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 141, 315, 0)
                Case 17
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 147, 315, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtArea fills 14 boxes on baseline 315 starting at x 153, just after the road boxes end
        ' at 147; for example "NORTH" occupies x 153, 158, 164, 171 and 176.
        file = Strings.Left(txtArea.Text.ToUpper, 14)
        cb.SetCharacterSpacing(0)
        For i = 0 To file.Length - 1
            Dim str As String = file.Substring(i, 1)
            Select Case i
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 153, 315, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 158, 315, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 164, 315, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 171, 315, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 176, 315, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 182, 315, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 187, 315, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 192, 315, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 198, 315, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 204, 315, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 209, 315, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 215, 315, 0)
                Case 12
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 221, 315, 0)
                Case 13
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 227, 315, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtCity takes the last 14 boxes of baseline 315, x 233 to 307, ending at the same right
        ' edge as the other right-hand fields.
        file = Strings.Left(txtCity.Text.ToUpper, 14)
        cb.SetCharacterSpacing(0)
        For i = 0 To file.Length - 1
            Dim str As String = file.Substring(i, 1)
            Select Case i
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 233, 315, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 239, 315, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 245, 315, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 251, 315, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 315, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 261, 315, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 266, 315, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 272, 315, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 278, 315, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 284, 315, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 290, 315, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 296, 315, 0)
                Case 12
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 302, 315, 0)
                Case 13
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 315, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' cboState.Text is used instead of the selected item, so whatever the combo box shows,
        ' typed or chosen, is drawn; it is cut to 24 characters to match the boxes from x 50 to
        ' 182 on baseline 298.
        file = Strings.Left(cboState.Text.ToUpper, 24)
        cb.SetCharacterSpacing(0)
        For i = 0 To file.Length - 1
            Dim str As String = file.Substring(i, 1)
            Select Case i
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 50, 298, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 56, 298, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 61, 298, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 67, 298, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 73, 298, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 79, 298, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 84, 298, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 89, 298, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 96, 298, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 101, 298, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 107, 298, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 113, 298, 0)
                Case 12
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 118, 298, 0)
                Case 13
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 124, 298, 0)
                Case 14
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 130, 298, 0)
                Case 15
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 136, 298, 0)
                Case 16
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 141, 298, 0)
                Case 17
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 147, 298, 0)
                Case 18
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 153, 298, 0)
                Case 19
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 158, 298, 0)
                Case 20
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 164, 298, 0)
                Case 21
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 171, 298, 0)
                Case 22
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 176, 298, 0)
                Case 23
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 182, 298, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtCountry gets 12 boxes from x 187 to 249 on baseline 298, between the state and PIN
        ' boxes; the Left limit of 12 equals the case count.
        file = Strings.Left(txtCountry.Text.ToUpper, 12)
        cb.SetCharacterSpacing(0)
        For i = 0 To file.Length - 1
            Dim str As String = file.Substring(i, 1)
            Select Case i
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 187, 298, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 192, 298, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 198, 298, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 204, 298, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 209, 298, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 215, 298, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 221, 298, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 227, 298, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 233, 298, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 239, 298, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 245, 298, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 249, 298, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' The PIN is neither upper-cased nor truncated and has nine boxes from x 256 to 300. A
        ' six-digit value such as 123456 fills x 256 to 284 and leaves the last three boxes empty;
        ' anything past the ninth character is skipped.
        file = txtPIN.Text
        cb.SetCharacterSpacing(0)
        For i = 0 To file.Length - 1
            Dim str As String = file.Substring(i, 1)
            Select Case i
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 298, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 261, 298, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 266, 298, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 272, 298, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 278, 298, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 284, 298, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 290, 298, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 298, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 300, 298, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 22.5)
        file = "."
        cb.SetCharacterSpacing(0)
        ' Each of the nine list positions marks a different box with the large dot: indexes 0 to 2
        ' on baseline 290, indexes 3 to 8 on the row below at 284 or 284.5. Index -1 or anything
        ' above 8 draws no mark. As with cboSex, the mapping follows list position, so inserting
        ' or reordering items in cboRetCode shifts the marks of every later item.
        Select Case cboRetCode.SelectedIndex
            Case 0
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 90, 290, 0)
            Case 1
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 140, 290, 0)
            Case 2
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 178, 290, 0)
            Case 3
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 118, 284, 0)
            Case 4
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 136, 284, 0)
            Case 5
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 154, 284, 0)
            Case 6
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 171, 284, 0)
            Case 7
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 230, 284.5, 0)
            Case 8
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, file, 204, 284.5, 0)
        End Select

        ' Val reads the leading number from the text and stops at the first character it cannot
        ' use, so blank text gives 0 and "12,500" gives 12 because the comma ends the number. A
        ' negative total draws an 8-point minus sign left of the boxes at x 230, and the digits
        ' are then drawn from the absolute value, so the sign never takes a box.
        If Val(txtGrossTotalIncome.Text) < 0 Then
            cb.SetFontAndSize(bf, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "-", 230, 262, 0)
            ' The size returns to 5 points after the minus sign so the digits match every other
            ' amount row.
            cb.SetFontAndSize(bf, 5)
            ' Assigning the Double to the String variable converts it to its usual text in the
            ' current culture, so 125000 becomes "125000"; a fractional value keeps its decimal
            ' separator, which takes a box of its own.
            file = -Val(txtGrossTotalIncome.Text)
            cb.SetCharacterSpacing(0)
        Else
            cb.SetFontAndSize(bf, 5)
            file = Val(txtGrossTotalIncome.Text)
            cb.SetCharacterSpacing(0)
        End If

        ' The loop walks from the last character to the first so amounts are right-aligned: the
        ' last character always lands in slot 11 at x 307 and each earlier character moves one
        ' slot left.
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            ' The slot is the character index plus the number of empty boxes on the left, which is
            ' 12 minus the length. For "125000" the offset is 6, so the 1 at index 0 goes to slot
            ' 6 at x 275 and the final 0 at index 5 goes to slot 11 at x 307, leaving slots 0 to 5
            ' blank.
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 263, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 263, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 263, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 263, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 263, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 263, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 263, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 263, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 263, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 263, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 263, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 263, 0)
                ' A slot below 0 occurs only when the text is longer than twelve characters. Those
                ' leading characters are not drawn; a 0 is printed in the last box at x 307
                ' instead, on top of the digit already drawn there, because the loop has already
                ' handled the last character.
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 263, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' This row has no sign handling: Val keeps a leading minus, so -500 becomes "-500", whose
        ' minus takes slot 8 at x 288 and whose digits fill slots 9 to 11.
        file = Val(txtTotalDeduction.Text)
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 250, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 250, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 250, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 250, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 250, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 250, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 250, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 250, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 250, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 250, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 250, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 250, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 250, 0)
            End Select
        Next

        ' Same pattern as gross total income, one row lower: a negative value puts the enlarged
        ' minus at x 230, y 236, and its absolute value is right-aligned in the twelve boxes on
        ' baseline 237.
        If Val(txtTaxableIncome.Text) < 0 Then
            cb.SetFontAndSize(bf, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "-", 230, 236, 0)
            cb.SetFontAndSize(bf, 5)
            file = -Val(txtTaxableIncome.Text)
            cb.SetCharacterSpacing(0)
        Else
            cb.SetFontAndSize(bf, 5)
            file = Val(txtTaxableIncome.Text)
            cb.SetCharacterSpacing(0)
        End If
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 237, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 237, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 237, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 237, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 237, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 237, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 237, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 237, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 237, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 237, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 237, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 237, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 237, 0)
            End Select
        Next

        ' This row on baseline 224 shows a single 0 in the rightmost box at x 307 whatever the
        ' form holds. It has no SetFontAndSize of its own and relies on the 5-point size left by
        ' the previous block, so a block inserted before it that changes the size would change
        ' this digit too.
        file = "0"
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 224, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 224, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 224, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 224, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 224, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 224, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 224, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 224, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 224, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 224, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 224, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 224, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 224, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtTaxAfterRelief on baseline 212 follows the same Val, conversion and overflow rules as
        ' the rows above; a negative value puts its minus sign into a box, as for total
        ' deductions.
        file = Val(txtTaxAfterRelief.Text)
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 212, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 212, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 212, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 212, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 212, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 212, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 212, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 212, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 212, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 212, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 212, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 212, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 212, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' Each Val returns a Double, so the three boxes are added as numbers, not joined as text;
        ' for example 120, 300 and a blank box give 420, drawn as "420" in slots 9 to 11 at x 294,
        ' 301 and 307.
        file = Val(txt234A.Text) + Val(txt234B.Text) + Val(txt234C.Text)
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 199, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 199, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 199, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 199, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 199, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 199, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 199, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 199, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 199, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 199, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 199, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 199, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 199, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtTotalTaxAndInterest is read from its own text box instead of being recomputed from
        ' the rows above, so this row on baseline 187 shows whatever that box holds.
        file = Val(txtTotalTaxAndInterest.Text)
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 187, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 187, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 187, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 187, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 187, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 187, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 187, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 187, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 187, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 187, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 187, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 187, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 187, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' Unlike the neighbouring rows, this Select has no Case Else, so text longer than twelve
        ' characters loses its leading characters without any extra 0; thirteen characters drop
        ' the first one and show the last twelve on baseline 174.
        file = Val(txtTotalAdvTax.Text)
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 174, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 174, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 174, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 174, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 174, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 174, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 174, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 174, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 174, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 174, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 174, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 174, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtTotalSATax on baseline 161 uses the standard twelve right-aligned boxes, with the
        ' extra 0 at x 307 when the text runs past twelve characters.
        file = Val(txtTotalSATax.Text)
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 161, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 161, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 161, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 161, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 161, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 161, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 161, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 161, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 161, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 161, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 161, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 161, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 161, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtTotalTDSClaimed on baseline 149. As with the other amount rows, a blank or
        ' non-numeric box still prints a single 0 at x 307, because Val returns 0 and its text "0"
        ' lands in slot 11.
        file = Val(txtTotalTDSClaimed.Text)
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 149, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 149, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 149, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 149, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 149, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 149, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 149, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 149, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 149, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 149, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 149, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 149, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 149, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' Another fixed row, on baseline 136: it ignores the form and prints 0 at x 307 on every
        ' output.
        file = "0"
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 136, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 136, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 136, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 136, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 136, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 136, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 136, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 136, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 136, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 136, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 136, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 136, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 136, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtTotalTaxesPaid on baseline 124, in the same twelve-box layout and with the same
        ' overflow rule as the rows above.
        file = Val(txtTotalTaxesPaid.Text)
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 124, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 124, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 124, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 124, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 124, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 124, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 124, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 124, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 124, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 124, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 124, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 124, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 124, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtTotalPayable on baseline 111; like the other unsigned rows, a negative entry keeps
        ' its minus sign in a box to the left of the digits.
        file = Val(txtTotalPayable.Text)
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 111, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 111, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 111, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 111, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 111, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 111, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 111, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 111, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 111, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 111, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 111, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 111, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 111, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtRefund on baseline 99; it is drawn independently of the payable row above, so both
        ' rows can show non-zero values if both boxes hold them.
        file = Val(txtRefund.Text)
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 99, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 99, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 99, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 99, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 99, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 99, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 99, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 99, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 99, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 99, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 99, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 99, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 99, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtExemptIncome drops to baseline 75 but still uses the right-hand column from x 237 to
        ' 307; the two rows that follow use a separate column further left.
        file = Val(txtExemptIncome.Text)
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 237, 75, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 243, 75, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 250, 75, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 256, 75, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 262, 75, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 268, 75, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 275, 75, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 282, 75, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 288, 75, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 294, 75, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 301, 75, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 307, 75, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 307, 75, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtAgriExempt uses a second set of twelve boxes, x 137 to 207, which repeats the
        ' right-hand spacing shifted left by 100 points; its Case Else therefore prints the extra
        ' 0 at x 207, not 307.
        file = Val(txtAgriExempt.Text)
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 137, 84, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 143, 84, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 150, 84, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 156, 84, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 162, 84, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 168, 84, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 175, 84, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 182, 84, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 188, 84, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 194, 84, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 201, 84, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 207, 84, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 207, 84, 0)
            End Select
        Next

        cb.SetFontAndSize(bf, 5)
        ' txtOtherExempt shares the left column on baseline 67, the lowest text drawn on the page.
        file = Val(txtOtherExempt.Text)
        cb.SetCharacterSpacing(0)
        For i = file.Length - 1 To 0 Step -1
            Dim str As String = file.Substring(i, 1)
            Select Case i + 12 - file.Length
                Case 0
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 137, 67, 0)
                Case 1
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 143, 67, 0)
                Case 2
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 150, 67, 0)
                Case 3
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 156, 67, 0)
                Case 4
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 162, 67, 0)
                Case 5
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 168, 67, 0)
                Case 6
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 175, 67, 0)
                Case 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 182, 67, 0)
                Case 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 188, 67, 0)
                Case 9
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 194, 67, 0)
                Case 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 201, 67, 0)
                Case 11
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, str, 207, 67, 0)
                Case Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "0", 207, 67, 0)
            End Select
        Next

        ' Closes the text object opened before the name line; every draw call has to come before
        ' this point.
        cb.EndText()

        ' Closing the document writes out the page and finishes the PDF, so it has to come before
        ' the stream is closed. The reader is closed last because the imported page still draws on
        ' it until the document is finished.
        pdfdoc.Close()
        fs.Close()
        reader.Close()

    End Sub
End Class
