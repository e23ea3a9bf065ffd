' Builds a filled-in copy of page 1 of a PDF form. It imports that page from a template file under
' the application folder as a background, then stamps this form's text boxes, combo boxes and
' radio buttons onto it at fixed page coordinates, and writes the result into a per-computer Temp
' folder. Text fields go one character per printed box, through a loop whose Select Case maps each
' character index to an x position; amounts are right-aligned by counting back from their last
' digit; choices are marked by a large bold dot over the matching box. All drawing goes through
' one PdfContentByte inside a single BeginText/EndText pair, and font size and character spacing
' are state on that object, so each block sets them before drawing and some blocks rely on what an
' earlier block left set. From the first drawing step onward a failing statement is skipped rather
' than aborting, and the document, stream and reader are closed at the end.
Imports System.IO
Imports RestSharp
Imports Newtonsoft.Json
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Net.Mail
Imports System.IO.Compression

Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Produces its result only as a file: the output path built below is fixed per computer, and
    ''' FileMode.Create truncates it, so each call replaces the previous output for that machine.
    ''' Values are read straight from the form's controls at call time. Apart from the IsDate checks
    ''' on dates and the Val sign tests on some amounts, nothing is validated; field lengths are
    ''' limited only by Strings.Left or by how many Case branches a box loop has.
    ''' </summary>
    Private Sub PopulateITRPage1()
        ' f1 is the template read from the application folder; f2 is the output file written under
        ' the per-computer Temp folder.
        Dim f1, f2 As String
        Dim i As Integer
        ' The single content layer every character is written to. Its font, size, fill colour and
        ' character spacing persist from one call to the next, which is why each field block sets
        ' size and spacing before it draws and why the order of blocks matters.
        Dim lpdfContent As PdfContentByte
        ' Scratch string reused by every field block: a truncated name, a formatted date, a single
        ' dot for check marks, a combined phone string or an amount. Blocks that branch assign it
        ' on each path before their drawing loop reads it; the spouse block changes it away from
        ' the dot.
        Dim W As String
        ' The output folder includes the machine name, so machines running from the same
        ' application folder each write to their own subfolder. CreateDirectory is called only
        ' when the folder is missing. This check runs before the error handler is switched on, so
        ' a failure here is raised to the caller.
        If Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName) = False Then
            Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName)
        End If
        f1 = Application.StartupPath & "\ITR\ITR1_2015.pdf"
        ' Same fixed file name on every call; the Temp\<computer> folder created just above must
        ' exist before the FileStream below can be opened.
        f2 = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\" & "ITR1_2015-1.pdf"
        ' Opens the template. A missing or unreadable template throws here, before On Error Resume
        ' Next takes effect, so the exception reaches the caller and no output file is started.
        Dim reader As New PdfReader(f1)
        ' Takes page 1's size with its rotation applied, so the new page has the same width and
        ' height as the template page seen upright and the imported page placed at 0,0 lines up
        ' edge to edge. Every coordinate below is in this page's units, with the origin at the
        ' bottom-left, so larger y is higher on the page.
        Dim pagesize As Rectangle = reader.GetPageSizeWithRotation(1)
        Dim document As New Document(pagesize)
        ' FileMode.Create truncates any earlier output at this path. If the file is locked, for
        ' example open in a viewer, this throws before the error handler is on.
        Dim fs As New FileStream(f2, FileMode.Create, FileAccess.Write)
        ' The writer must be bound to the document and stream before Open, so that everything the
        ' document produces goes to this file.
        Dim writer As PdfWriter = PdfWriter.GetInstance(document, fs)
        ' Open starts the first page, so the template background and all text added afterwards
        ' land on that single page.
        document.Open()
        ' Helvetica Bold is one of the standard PDF fonts, so it is referenced, not embedded;
        ' CP1252 is the encoding used to map the form's characters to glyphs. This one font object
        ' serves every size used below: 30 for box characters, 60 for minus signs and 150 for
        ' check-mark dots.
        Dim bfBold As BaseFont = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
        ' Direct content is drawn over the page, so text added through it sits on top of the
        ' imported template.
        lpdfContent = writer.DirectContent
        Dim page As PdfImportedPage
        ' Imports page 1 of the template as a reusable form object; the other template pages are
        ' not copied into the output.
        page = writer.GetImportedPage(reader, 1)
        ' Drawn first so it forms the background; every later ShowTextAligned paints over it. The
        ' offset 0,0 puts the template exactly where the new page starts.
        lpdfContent.AddTemplate(page, 0, 0)
        ' fill up the back ground of user info
        On Error Resume Next
        ' From the On Error Resume Next above down to End Sub, any statement that throws is
        ' skipped and execution continues with the next one. One bad field therefore leaves its
        ' boxes blank or partly drawn instead of stopping the run, and the Close calls at the end
        ' still execute. Black fill applies to every glyph drawn below.
        lpdfContent.SetColorFill(BaseColor.BLACK)
        ' The 10-unit size is replaced by 30 two lines down, before any text is shown; a font and
        ' size must be set on the content byte before text can be written.
        lpdfContent.SetFontAndSize(bfBold, 10.0)
        ' Opens the text object that every ShowTextAligned below writes into. It stays open for
        ' the whole method and is closed only by EndText near the end, so no graphics-only drawing
        ' may be placed between them.
        lpdfContent.BeginText()
        ' 30 units is the working size for a single character inside one template box; later
        ' blocks come back to it after drawing dots at 150 or minus signs at 60.
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        ' First name, upper-cased and cut to 26 characters, which is exactly the number of Case
        ' branches below. Strings.Left returns the whole string when it is shorter, and an empty
        ' box gives an empty string, so nothing is drawn for it.
        W = Strings.Left(txtFirstName.Text.ToUpper, 26)
        lpdfContent.SetCharacterSpacing(0)
        ' The pattern used by every boxed text field: the loop walks the characters left to right
        ' and the Select Case turns the index into the x position of that box. With an empty W the
        ' range is 0 To -1 and the body never runs.
        For i = 0 To W.Length - 1
            ' One character per call, so each glyph is positioned on its own and the spacing
            ' between boxes comes only from the x values, not from font metrics or character
            ' spacing.
            Dim txtChar As String = W.Substring(i, 1)
            ' Each Case hard-codes one box's x on this row (y 2545). Most steps are 40 units, but
            ' some are 42 or 45 to follow the template's printed boxes. To move a field, change
            ' these numbers, not the loop.
            Select Case i
                Case 0
                    ' With rotation 0, only centre and right alignment shift x in ShowTextAligned,
                    ' so the justified constant behaves as left alignment: x is where the glyph
                    ' starts and y is its baseline.
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 85, 2545, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 125, 2545, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 165, 2545, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 205, 2545, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 245, 2545, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 285, 2545, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 325, 2545, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 365, 2545, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 405, 2545, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 445, 2545, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 485, 2545, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 525, 2545, 0)
                Case 12
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 565, 2545, 0)
                Case 13
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 605, 2545, 0)
                Case 14
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 645, 2545, 0)
                Case 15
                    ' Here the step widens from 40 to 45 (645 to 690) and then runs at 42; the
                    ' same irregular spacing recurs in other rows, so the positions cannot be
                    ' replaced by a single start-plus-index multiply without drifting out of the
                    ' boxes.
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 690, 2545, 0)
                Case 16
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 732, 2545, 0)
                Case 17
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 774, 2545, 0)
                Case 18
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 816, 2545, 0)
                Case 19
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 856, 2545, 0)
                Case 20
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 896, 2545, 0)
                Case 21
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 936, 2545, 0)
                Case 22
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 976, 2545, 0)
                Case 23
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1016, 2545, 0)
                Case 24
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1056, 2545, 0)
                Case 25
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1096, 2545, 0)
            End Select
        Next
        ' Middle name continues the same row. Its first box at 1136 sits 40 units after the first
        ' name's last box at 1096, so the two names share one row of 46 boxes, ending at 1902.
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        ' Cut to 20 characters to match the 20 Case branches; any characters beyond that would
        ' have no box anyway.
        W = Strings.Left(txtMiddleName.Text.ToUpper, 20)
        lpdfContent.SetCharacterSpacing(0)
        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1136, 2545, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1176, 2545, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1216, 2545, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1256, 2545, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1296, 2545, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1336, 2545, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1376, 2545, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1416, 2545, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1458, 2545, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1498, 2545, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1538, 2545, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1578, 2545, 0)
                Case 12
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1618, 2545, 0)
                Case 13
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1658, 2545, 0)
                Case 14
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1698, 2545, 0)
                Case 15
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1738, 2545, 0)
                Case 16
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1778, 2545, 0)
                Case 17
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1820, 2545, 0)
                Case 18
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1862, 2545, 0)
                Case 19
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1902, 2545, 0)
            End Select
        Next
        ' Last name takes the next row down (y 2420): 31 boxes from 85 to 1296, matching the
        ' Strings.Left limit of 31. The font size is still the 30 set before the middle name.
        W = Strings.Left(txtLastName.Text.ToUpper, 31)
        lpdfContent.SetCharacterSpacing(0)
        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 85, 2420, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 125, 2420, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 165, 2420, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 205, 2420, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 245, 2420, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 285, 2420, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 325, 2420, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 365, 2420, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 405, 2420, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 445, 2420, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 485, 2420, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 525, 2420, 0)
                Case 12
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 565, 2420, 0)
                Case 13
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 605, 2420, 0)
                Case 14
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 645, 2420, 0)
                Case 15
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 690, 2420, 0)
                Case 16
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 732, 2420, 0)
                Case 17
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 774, 2420, 0)
                Case 18
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 816, 2420, 0)
                Case 19
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 856, 2420, 0)
                Case 20
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 896, 2420, 0)
                Case 21
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 936, 2420, 0)
                Case 22
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 976, 2420, 0)
                Case 23
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1016, 2420, 0)
                Case 24
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1056, 2420, 0)
                Case 25
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1096, 2420, 0)
                Case 26
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1136, 2420, 0)
                Case 27
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1176, 2420, 0)
                Case 28
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1216, 2420, 0)
                Case 29
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1256, 2420, 0)
                Case 30
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1296, 2420, 0)
            End Select
        Next

        ' PAN is not split into boxes. The whole string is drawn once, and a character spacing of
        ' 38 adds 38 units after every glyph, so successive letters step across the boxes from x
        ' 1376 on the last-name row. The string is not truncated, so extra characters keep running
        ' to the right.
        lpdfContent.SetCharacterSpacing(38)
        W = txtPAN.Text.ToUpper
        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 1376, 2420, 0)

        ' Check marks are a single "." at size 150, big enough to fill a tick box; every choice
        ' marker below uses this same size-150 dot.
        lpdfContent.SetFontAndSize(bfBold, 150.0)
        W = "."
        ' Resets the 38 left by PAN. A single dot is not affected by spacing, but the next
        ' multi-character draw would inherit it.
        lpdfContent.SetCharacterSpacing(0)

        ' SelectedIndex picks which tick box gets the dot. Nothing selected (-1) or any other
        ' index draws no mark at all.
        If cboSex.SelectedIndex = 0 Then  'M
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 67, 2305, 0)
        ElseIf cboSex.SelectedIndex = 1 Then       'Female
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 201, 2305, 0)
        End If
        ' IsDate guards CDate, so a blank or unparsable date mask simply leaves the date boxes
        ' empty. Both functions parse using the current culture's date order.
        If IsDate(mskDOB.Text) Then
            ' Size must return from the dot's 150 to 30 before digits are drawn.
            lpdfContent.SetFontAndSize(bfBold, 30.0)
            lpdfContent.SetCharacterSpacing(38)
            ' Always eight digits, day-month-year with leading zeros: 5 March 1990 becomes
            ' "05031990". Spacing 38 then steps the whole string across eight boxes from x 400,
            ' the same way PAN is drawn.
            W = CDate(mskDOB.Text).ToString("ddMMyyyy")
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 400, 2300, 0)
        End If


        ' Size 30 and spacing 0 are set unconditionally, because the path taken above may have
        ' left size 150 (no valid date) or spacing 38 (valid date).
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        ' Ward is drawn as one ordinary line of text at x 876 with no box splitting and no length
        ' limit, so its width depends on the font's glyph widths.
        W = txtWard.Text.ToUpper
        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 876, 2300, 0)
        ' Flat field: 24 boxes from 85 to 1016 on row y 2180, matching the 24-character cut.
        W = Strings.Left(txtFlat.Text.ToUpper, 24)
        lpdfContent.SetCharacterSpacing(0)
        ' Same box loop as the name rows; the x values repeat the first-name grid, so this row's
        ' boxes sit directly under those above.
        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 85, 2180, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 125, 2180, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 165, 2180, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 205, 2180, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 245, 2180, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 285, 2180, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 325, 2180, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 365, 2180, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 405, 2180, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 445, 2180, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 485, 2180, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 525, 2180, 0)
                Case 12
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 565, 2180, 0)
                Case 13
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 605, 2180, 0)
                Case 14
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 645, 2180, 0)
                Case 15
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 690, 2180, 0)
                Case 16
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 732, 2180, 0)
                Case 17
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 774, 2180, 0)
                Case 18
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 816, 2180, 0)
                Case 19
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 856, 2180, 0)
                Case 20
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 896, 2180, 0)
                Case 21
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 936, 2180, 0)
                Case 22
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 976, 2180, 0)
                Case 23
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1016, 2180, 0)
            End Select
        Next
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        ' Premises fills the rest of row y 2180: 22 boxes from 1056 to 1902, the same x grid the
        ' middle-name row uses from its second box onward.
        W = Strings.Left(txtPremises.Text.ToUpper, 22)
        lpdfContent.SetCharacterSpacing(0)
        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1056, 2180, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1096, 2180, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1136, 2180, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1176, 2180, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1216, 2180, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1256, 2180, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1296, 2180, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1336, 2180, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1376, 2180, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1416, 2180, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1458, 2180, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1498, 2180, 0)
                Case 12
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1538, 2180, 0)
                Case 13
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1578, 2180, 0)
                Case 14
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1618, 2180, 0)
                Case 15
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1658, 2180, 0)
                Case 16
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1698, 2180, 0)
                Case 17
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1738, 2180, 0)
                Case 18
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1778, 2180, 0)
                Case 19
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1820, 2180, 0)
                Case 20
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1862, 2180, 0)
                Case 21
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1902, 2180, 0)
            End Select
        Next
        ' Road takes row y 2065 with the same 24-box grid as the flat field; the font size is
        ' still 30 from the premises block.
        W = Strings.Left(txtRoad.Text.ToUpper, 24)
        lpdfContent.SetCharacterSpacing(0)
        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 85, 2065, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 125, 2065, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 165, 2065, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 205, 2065, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 245, 2065, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 285, 2065, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 325, 2065, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 365, 2065, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 405, 2065, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 445, 2065, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 485, 2065, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 525, 2065, 0)
                Case 12
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 565, 2065, 0)
                Case 13
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 605, 2065, 0)
                Case 14
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 645, 2065, 0)
                Case 15
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 690, 2065, 0)
                Case 16
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 732, 2065, 0)
                Case 17
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 774, 2065, 0)
                Case 18
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 816, 2065, 0)
                Case 19
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 856, 2065, 0)
                Case 20
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 896, 2065, 0)
                Case 21
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 936, 2065, 0)
                Case 22
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 976, 2065, 0)
                Case 23
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1016, 2065, 0)
            End Select
        Next
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        ' Area completes row y 2065 with 22 boxes from 1056 to 1902, mirroring the premises layout
        ' one row higher.
        W = Strings.Left(txtArea.Text.ToUpper, 22)
        lpdfContent.SetCharacterSpacing(0)
        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1056, 2065, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1096, 2065, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1136, 2065, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1176, 2065, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1216, 2065, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1256, 2065, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1296, 2065, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1336, 2065, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1376, 2065, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1416, 2065, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1458, 2065, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1498, 2065, 0)
                Case 12
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1538, 2065, 0)
                Case 13
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1578, 2065, 0)
                Case 14
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1618, 2065, 0)
                Case 15
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1658, 2065, 0)
                Case 16
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1698, 2065, 0)
                Case 17
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1738, 2065, 0)
                Case 18
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1778, 2065, 0)
                Case 19
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1820, 2065, 0)
                Case 20
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1862, 2065, 0)
                Case 21
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1902, 2065, 0)
            End Select
        Next
        ' City: first 15 boxes of row y 1948, from 85 to 645.
        W = Strings.Left(txtCity.Text.ToUpper, 15)
        lpdfContent.SetCharacterSpacing(0)

        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 85, 1948, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 125, 1948, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 165, 1948, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 205, 1948, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 245, 1948, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 285, 1948, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 325, 1948, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 365, 1948, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 405, 1948, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 445, 1948, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 485, 1948, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 525, 1948, 0)
                Case 12
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 565, 1948, 0)
                Case 13
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 605, 1948, 0)
                Case 14
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 645, 1948, 0)
            End Select
        Next
        ' State reads the combo box's Text, so typed text and a selected item are handled alike;
        ' 15 boxes from 690 to 1256 follow the city on the same row.
        W = Strings.Left(cboState.Text.ToUpper, 15)
        lpdfContent.SetCharacterSpacing(0)
        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    ' The state's first box starts at 690, where the 40-unit grid steps up to 45
                    ' and then 42; the x values continue the city row's grid.
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 690, 1948, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 732, 1948, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 774, 1948, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 816, 1948, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 856, 1948, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 896, 1948, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 936, 1948, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 976, 1948, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1016, 1948, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1056, 1948, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1096, 1948, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1136, 1948, 0)
                Case 12
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1176, 1948, 0)
                Case 13
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1216, 1948, 0)
                Case 14
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1256, 1948, 0)
            End Select
        Next
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        ' Country completes row y 1948 with 16 boxes from 1296 to 1902.
        W = Strings.Left(txtCountry.Text.ToUpper, 16)
        lpdfContent.SetCharacterSpacing(0)
        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1296, 1948, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1336, 1948, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1376, 1948, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1416, 1948, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1458, 1948, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1498, 1948, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1538, 1948, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1578, 1948, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1618, 1948, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1658, 1948, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1698, 1948, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1738, 1948, 0)
                Case 12
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1778, 1948, 0)
                Case 13
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1820, 1948, 0)
                Case 14
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1862, 1948, 0)
                Case 15
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1902, 1948, 0)
            End Select
        Next
        ' PIN is neither truncated nor upper-cased. It is drawn as one string with spacing 25, so
        ' each digit is followed by 25 extra units and the digits spread across their boxes from x
        ' 85.
        W = txtPIN.Text
        lpdfContent.SetCharacterSpacing(25)
        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 85, 1832, 0)
        ' Email keeps its case and is cut to 40 characters, one per box from 325 to 1902 on row y
        ' 1832; character spacing is reset first because the PIN left it at 25.
        W = Strings.Left(txtEmail.Text, 40)
        lpdfContent.SetCharacterSpacing(0)
        ' Same index-to-box loop; 40 Case branches match the 40-character cut, so every kept
        ' character has a box.
        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 325, 1832, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 365, 1832, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 405, 1832, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 445, 1832, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 485, 1832, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 525, 1832, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 565, 1832, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 605, 1832, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 645, 1832, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 690, 1832, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 732, 1832, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 774, 1832, 0)
                Case 12
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 816, 1832, 0)
                Case 13
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 856, 1832, 0)
                Case 14
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 896, 1832, 0)
                Case 15
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 936, 1832, 0)
                Case 16
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 976, 1832, 0)
                Case 17
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1016, 1832, 0)
                Case 18
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1056, 1832, 0)
                Case 19
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1096, 1832, 0)
                Case 20
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1136, 1832, 0)
                Case 21
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1176, 1832, 0)
                Case 22
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1216, 1832, 0)
                Case 23
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1256, 1832, 0)
                Case 24
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1296, 1832, 0)
                Case 25
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1336, 1832, 0)
                Case 26
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1376, 1832, 0)
                Case 27
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1416, 1832, 0)
                Case 28
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1458, 1832, 0)
                Case 29
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1498, 1832, 0)
                Case 30
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1538, 1832, 0)
                Case 31
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1578, 1832, 0)
                Case 32
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1618, 1832, 0)
                Case 33
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1658, 1832, 0)
                Case 34
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1698, 1832, 0)
                Case 35
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1738, 1832, 0)
                Case 36
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1778, 1832, 0)
                Case 37
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1820, 1832, 0)
                Case 38
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1862, 1832, 0)
                Case 39
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1902, 1832, 0)
            End Select
        Next
        ' Builds one string for the 23 boxes of the phone row (y 1708). The mobile number takes
        ' the first 10 boxes, and a landline, when one is given, follows it.
        If txtMobile1.Text <> "" Then
            ' Mobile is cut to 10 characters so it fills exactly boxes 0 to 9.
            W = Strings.Left(txtMobile1.Text, 10)
            ' The landline is added only when both STD and phone are filled; if only one of them
            ' has text, W stays as the mobile number alone.
            If txtSTD.Text <> "" And txtPhone.Text <> "" Then


                ' STD is left-padded with zeros to five characters: length 3 gets "00" and length
                ' 4 gets "0". With mobile "1234567890", STD "123" and phone "4567890", W becomes
                ' "1234567890001234567890", 22 characters, with no separator between the parts.
                Select Case Len(txtSTD.Text)
                    Case 3
                        W = W & "00" & txtSTD.Text & txtPhone.Text
                    Case 4
                        W = W & "0" & txtSTD.Text & txtPhone.Text
                    Case Else
                        ' Any other STD length (1, 2, 5 or more) is appended unpadded, so the
                        ' phone digits start in a different box than in the padded cases.
                        W = W & txtSTD.Text & txtPhone.Text
                End Select

            End If
        Else

            ' Reached when there is no mobile. If STD and phone are also empty, W is the empty
            ' mobile text and the draw loop below draws nothing.
            If txtSTD.Text = "" And txtPhone.Text = "" Then
                W = Strings.Left(txtMobile1.Text, 10)
            Else
                ' Landline without a mobile: 10 spaces occupy the mobile boxes, so the landline
                ' starts in box 10 (x 485), and this path inserts a "-" between STD and phone. The
                ' result is cut to 12 characters, filling boxes 10 to 21. STD "123" with phone
                ' "4567890" gives "00123-4567890", which is cut to "00123-456789". If only one of
                ' STD and phone has text, this branch still runs: an empty STD falls to Case Else
                ' and gives "-4567890".
                Select Case Len(txtSTD.Text)
                    Case 3
                        W = Space(10) & Strings.Left("00" & txtSTD.Text & "-" & txtPhone.Text, 12)
                    Case 4
                        W = Space(10) & Strings.Left("0" & txtSTD.Text & "-" & txtPhone.Text, 12)
                    Case Else
                        W = Space(10) & Strings.Left(txtSTD.Text & "-" & txtPhone.Text, 12)
                End Select

            End If
        End If
        ' Spacing back to 0 before the per-character loop; the spaces in W are drawn as blank
        ' glyphs, so they leave boxes empty.
        lpdfContent.SetCharacterSpacing(0)

        ' 23 Case branches cover boxes 0 to 22 (x 85 to 976). A mobile-plus-landline string longer
        ' than 23 characters loses its tail, because those indexes match no Case.
        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 85, 1708, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 125, 1708, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 165, 1708, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 205, 1708, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 245, 1708, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 285, 1708, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 325, 1708, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 365, 1708, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 405, 1708, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 445, 1708, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 485, 1708, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 525, 1708, 0)
                Case 12
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 565, 1708, 0)
                Case 13
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 605, 1708, 0)
                Case 14
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 645, 1708, 0)
                Case 15
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 690, 1708, 0)
                Case 16
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 732, 1708, 0)
                Case 17
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 774, 1708, 0)
                Case 18
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 816, 1708, 0)
                Case 19
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 856, 1708, 0)
                Case 20
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 896, 1708, 0)
                Case 21
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 936, 1708, 0)
                Case 22
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 976, 1708, 0)

            End Select
        Next
        ' Second mobile goes into 10 wider boxes (steps of 55 to 59 units) on the right of row y
        ' 1758, cut to 10 characters; the font size is still 30 from the email block.
        W = Strings.Left(txtMobile2.Text, 10)
        lpdfContent.SetCharacterSpacing(0)

        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1380, 1758, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1437, 1758, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1496, 1758, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1551, 1758, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1607, 1758, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1665, 1758, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1720, 1758, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1775, 1758, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1832, 1758, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1887, 1758, 0)

            End Select
        Next

        ' Sets up the shared check mark: W is "." and the size is 150 for the employer,
        ' tax-status, residential-status and return-code groups below, and nothing between them
        ' changes either value.
        lpdfContent.SetFontAndSize(bfBold, 150.0)
        W = "."
        lpdfContent.SetCharacterSpacing(0)
        ' Employer category marks one of three boxes on row y 1712; no selection, or an index
        ' above 2, leaves all three unmarked.
        If cboEmployerCategory.SelectedIndex = 0 Then  'Govt
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 1467, 1712, 0)
        ElseIf cboEmployerCategory.SelectedIndex = 1 Then 'PSU
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 1691, 1712, 0)
        ElseIf cboEmployerCategory.SelectedIndex = 2 Then 'Others
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 1819, 1712, 0)
        End If
        ' Tax status marks one of three boxes on row y 1668, the left half of that row.
        If cboTaxStatus.SelectedIndex = 0 Then  'Tax Payable
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 303, 1668, 0)
        ElseIf cboTaxStatus.SelectedIndex = 1 Then  'Tax Refundable
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 547, 1668, 0)
        ElseIf cboTaxStatus.SelectedIndex = 2 Then  'Nil Tax Balance
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 747, 1668, 0)
        End If

        ' Residential status shares row y 1668 with tax status, using boxes further right (1190,
        ' 1347, 1547).
        If cboResStatus.SelectedIndex = 0 Then  'Resident
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 1190, 1668, 0)
        ElseIf cboResStatus.SelectedIndex = 1 Then    'Res But Not Ordinry Res
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 1347, 1668, 0)
        ElseIf cboResStatus.SelectedIndex = 2 Then    'Not Ord. Res
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 1547, 1668, 0)
        End If

        ' Eight options over two lines: indexes 0 to 5 on row y 1609 (index 5 one unit lower, at
        ' 1608) and indexes 6 and 7 on the next line, y 1564. Any other index draws no mark.
        Select Case cboRetCode.SelectedIndex
            Case 0
                lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 340, 1609, 0)
            Case 1
                lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 692, 1609, 0)
            Case 2
                lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 957, 1609, 0)
            Case 3
                lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 1517, 1609, 0)
            Case 4
                lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 1670, 1609, 0)
            Case 5
                lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 1818, 1608, 0)
            Case 6  'filing for 139(8A)
                lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 1517, 1564, 0)
            Case 7  'Filing for 142(1)
                lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 1708, 1564, 0)
        End Select

        'Forth grp of Boxe
        If cbo5A.SelectedIndex = 0 Then 'Filing for Spouse or Minor Child
            ' This mark uses W = "." and size 150 still in effect from the block above, so moving
            ' this block, or setting the size or W earlier, would change what is drawn here. The
            ' size then drops to 30 for the PAN characters.
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 962, 1527, 0)
            lpdfContent.SetFontAndSize(bfBold, 30.0)
            ' Spouse PAN is upper-cased but not truncated; only the 10 Case branches below draw,
            ' so characters from the eleventh on are dropped. The x grid is the same as the second
            ' mobile's.
            W = txtSpousePAN.Text.ToUpper
            lpdfContent.SetCharacterSpacing(0)
            For i = 0 To W.Length - 1
                Dim txtChar As String = W.Substring(i, 1)
                Select Case i
                    Case 0
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1380, 1505, 0)
                    Case 1
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1437, 1505, 0)
                    Case 2
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1496, 1505, 0)
                    Case 3
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1551, 1505, 0)
                    Case 4
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1607, 1505, 0)
                    Case 5
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1665, 1505, 0)
                    Case 6
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1720, 1505, 0)
                    Case 7
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1775, 1505, 0)
                    Case 8
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1832, 1505, 0)
                    Case 9
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1887, 1505, 0)
                End Select
            Next
        End If

        ' Size is forced back to 30 because, when the block above was skipped, it is still 150
        ' from the dot.
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        ' Receipt number is drawn as entered, up to 15 boxes (x 460 to 1255, steps of about 55 to
        ' 60) on row y 1442; characters past the fifteenth have no Case and are skipped.
        W = txtOriginalReceiptNo.Text

        lpdfContent.SetCharacterSpacing(0)
        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 460, 1442, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 515, 1442, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 570, 1442, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 625, 1442, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 680, 1442, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 740, 1442, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 795, 1442, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 853, 1442, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 910, 1442, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 967, 1442, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1025, 1442, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1083, 1442, 0)
                Case 12
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1140, 1442, 0)
                Case 13
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1197, 1442, 0)
                Case 14
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1255, 1442, 0)
            End Select
        Next
        ' Optional date on the receipt row: only a parsable date is drawn, as eight ddMMyyyy
        ' digits in boxes 1437 to 1832. A blank or invalid mask leaves those boxes empty.
        If IsDate(mskDateOfOriginalReturn.Text) Then
            lpdfContent.SetFontAndSize(bfBold, 30.0)
            ' Format as at the date of birth: 1 April 2016 becomes "01042016", always exactly
            ' eight characters, matching the eight Case branches.
            W = CDate(mskDateOfOriginalReturn.Text).ToString("ddMMyyyy")
            lpdfContent.SetCharacterSpacing(0)
            For i = 0 To W.Length - 1
                Dim txtChar As String = W.Substring(i, 1)
                Select Case i
                    Case 0
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1437, 1442, 0)
                    Case 1
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1496, 1442, 0)
                    Case 2
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1551, 1442, 0)
                    Case 3
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1607, 1442, 0)
                    Case 4
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1665, 1442, 0)
                    Case 5
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1720, 1442, 0)
                    Case 6
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1775, 1442, 0)
                    Case 7
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1832, 1442, 0)
                End Select
            Next

        End If
        ' Notice date uses the same IsDate guard and ddMMyyyy format, drawn into eight boxes from
        ' 967 to 1365 on row y 1335.
        If IsDate(mskNoticeDate.Text) Then
            lpdfContent.SetFontAndSize(bfBold, 30.0)
            W = CDate(mskNoticeDate.Text).ToString("ddMMyyyy")

            lpdfContent.SetCharacterSpacing(0)
            For i = 0 To W.Length - 1
                Dim txtChar As String = W.Substring(i, 1)
                Select Case i
                    Case 0
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 967, 1335, 0)
                    Case 1
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1025, 1335, 0)
                    Case 2
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1083, 1335, 0)
                    Case 3
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1140, 1335, 0)
                    Case 4
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1197, 1335, 0)
                    Case 5
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1255, 1335, 0)
                    Case 6
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1310, 1335, 0)
                    Case 7
                        lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1365, 1335, 0)
                End Select
            Next

        End If
        'Aadhar yes no
        If cboAadhaar.SelectedIndex = 0 Then  ' Yes
            ' Each branch sets size 150 and W to "." itself, because the date blocks above left
            ' size 30 and W holding digits.
            lpdfContent.SetFontAndSize(bfBold, 150.0)
            W = "."
            lpdfContent.SetCharacterSpacing(0)
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 395, 1267, 0)
        ElseIf cboAadhaar.SelectedIndex = 1 Then   'No
            lpdfContent.SetFontAndSize(bfBold, 150.0)
            W = "."
            lpdfContent.SetCharacterSpacing(0)
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 502, 1267, 0)
        End If

        ' Size goes back to 30 unconditionally, since either branch above may have left 150.
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        ' Aadhaar number is drawn whether the yes/no choice above is yes, no or unset; 12 boxes
        ' from 1270 to 1887 on row y 1267, and characters past the twelfth have no Case.
        W = txtAadhaar.Text
        lpdfContent.SetCharacterSpacing(0)

        For i = 0 To W.Length - 1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1270, 1267, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1325, 1267, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1380, 1267, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1437, 1267, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1496, 1267, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1551, 1267, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1607, 1267, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1665, 1267, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1720, 1267, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1775, 1267, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1832, 1267, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1887, 1267, 0)
            End Select
        Next

        ' Start of the right-aligned amount fields. An amount's last digit always lands in the
        ' rightmost box, whatever its length; the text is drawn as entered, so separators or
        ' letters would take boxes too.
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        W = txtSalIncome.Text
        lpdfContent.SetCharacterSpacing(0)
        ' Walks the digits from last to first, though because every position comes from the Select
        ' below, the drawing order has no effect on the result.
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            ' Shifts the index so the last character maps to box 11 of 12. For "45000" (length 5):
            ' i = 4 gives 4 + 12 - 5 = 11, x 1902; i = 0 gives 7, x 1722; boxes 0 to 6 stay blank.
            ' An empty text box never enters the loop.
            Select Case i + 12 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1400, 1125, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1445, 1125, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1490, 1125, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1535, 1125, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1580, 1125, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1625, 1125, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1670, 1125, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1722, 1125, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1767, 1125, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1812, 1125, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1857, 1125, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1902, 1125, 0)
                ' Reached only when the text is longer than 12 characters. Each leading character
                ' whose computed box falls below 0 is not drawn; instead a "0" is drawn at the
                ' rightmost box's position.
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1902, 1125, 0)
            End Select
        Next

        ' House-property type uses the dot mark again on row y 1008, so the size goes back to 150
        ' and W to ".".
        lpdfContent.SetFontAndSize(bfBold, 150.0)
        W = "."
        lpdfContent.SetCharacterSpacing(0)
        ' Two radio buttons; if neither is checked, no box is marked.
        If radSelfOccupied.Checked = True Then
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 768, 1008, 0)
        ElseIf radLetOut.Checked = True Then
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, W, 1041, 1008, 0)
        End If

        ' Val reads the leading numeric part of the text, and blank or non-numeric text gives 0,
        ' which takes the Else branch and draws the text unchanged.
        If Val(txtHPIncome.Text) < 0 Then   ' For Negative -valued result
            ' A minus sign at size 60 is placed at x 1355, left of the first digit box at 1400, so
            ' the digits themselves can be drawn without a sign.
            lpdfContent.SetFontAndSize(bfBold, 60.0)
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "-", 1355, 1008, 0)
            lpdfContent.SetFontAndSize(bfBold, 30.0)
            ' W is a String, so the positive Double is converted back to text: "-2500" gives Val
            ' -2500, negated to 2500, stored as "2500" and right-aligned like any other amount.
            W = -Val(txtHPIncome.Text)
        Else
            lpdfContent.SetFontAndSize(bfBold, 30.0)
            W = txtHPIncome.Text
        End If
        lpdfContent.SetCharacterSpacing(0)
        ' Same 12-box right alignment as the salary row, here on y 1015, seven units above the dot
        ' row at 1008.
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 12 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1400, 1015, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1445, 1015, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1490, 1015, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1535, 1015, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1580, 1015, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1625, 1015, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1670, 1015, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1722, 1015, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1767, 1015, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1812, 1015, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1857, 1015, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1902, 1015, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1902, 1015, 0)
            End Select
        Next
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        ' Other income has no sign test, unlike the rows above and below, so a leading "-" would
        ' be drawn as a character in one of the boxes.
        W = txtOtherIncome.Text

        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 12 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1400, 935, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1445, 935, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1490, 935, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1535, 935, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1580, 935, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1625, 935, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1670, 935, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1722, 935, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1767, 935, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1812, 935, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1857, 935, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1902, 935, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1902, 935, 0)
            End Select
        Next
        ' Same negative handling as the house-property amount: the minus goes at x 1355 on the
        ' row's own y (865), and the digits follow without the sign.
        If Val(txtGrossTotalIncome.Text) < 0 Then   ' For Negative -valued result
            lpdfContent.SetFontAndSize(bfBold, 60.0)
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "-", 1355, 865, 0)
            lpdfContent.SetFontAndSize(bfBold, 30.0)
            W = -Val(txtGrossTotalIncome.Text)
        Else
            lpdfContent.SetFontAndSize(bfBold, 30.0)
            W = txtGrossTotalIncome.Text
        End If

        lpdfContent.SetCharacterSpacing(0)
        ' Right-aligned into the same 12-box grid (1400 to 1902) shared by every 12-digit amount
        ' on the page.
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 12 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1400, 865, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1445, 865, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1490, 865, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1535, 865, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1580, 865, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1625, 865, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1670, 865, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1722, 865, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1767, 865, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1812, 865, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1857, 865, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1902, 865, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1902, 865, 0)
            End Select
        Next

        'Carrying Forward to Schedule VIA Deduction Calulation from Page 10, Box No 14

        W = txt80C.Text
        ' Each deduction block sets size 30 and spacing 0 itself, so the blocks don't depend on
        ' one another and can be reordered. Their box groups are 5, 6 or 8 wide; the number added
        ' in the Select expression is that width.
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            ' Six-box group: "150000" fills boxes 0 to 5 (x 480 to 712); "1500" gives i = 0 mapped
            ' to 0 + 6 - 4 = 2, x 577, leaving the first two boxes blank. Text longer than six
            ' characters triggers Case Else, which draws "0" at x 712.
            Select Case i + 6 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 480, 742, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 532, 742, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 577, 742, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 622, 742, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 667, 742, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 712, 742, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 712, 742, 0)
            End Select
        Next
        ' Middle group of row y 742, six boxes from 1080 to 1309; its right edge matches the
        ' five-box groups below, which start one box later, at 1129.
        W = txt80CCC.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 6 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1080, 742, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1129, 742, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1174, 742, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1219, 742, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1264, 742, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1309, 742, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1309, 742, 0)
            End Select
        Next

        ' Right-hand group of row y 742, six boxes from 1675 to 1904.
        W = txt80CCD1.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 6 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1675, 742, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1723, 742, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1768, 742, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1814, 742, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1858, 742, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1904, 742, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1904, 742, 0)
            End Select
        Next
        ' Row y 652 starts here, with the same left-hand six-box grid as row y 742.
        W = txt80CCD2.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 6 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 480, 652, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 532, 652, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 577, 652, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 622, 652, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 667, 652, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 712, 652, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 712, 652, 0)
            End Select
        Next
        W = txt80CCG.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            ' Five-box group: "1500" gives i = 0 mapped to 0 + 5 - 4 = 1, x 1174, so only the
            ' first box (1129) stays blank. More than five characters sends the leading ones to
            ' Case Else.
            Select Case i + 5 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1129, 652, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1174, 652, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1219, 652, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1264, 652, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1309, 652, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1309, 652, 0)
            End Select
        Next
        ' Right-hand five-box group of row y 652, from 1723 to 1904; it shares the right edge of
        ' the six-box group on the row above.
        W = txt80D.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 5 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1723, 652, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1768, 652, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1814, 652, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1858, 652, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1904, 652, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1904, 652, 0)
            End Select
        Next
        ' Row y 572 begins with the same left six-box grid used on rows y 742 and y 652.
        W = txt80DD.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 6 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 480, 572, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 532, 572, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 577, 572, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 622, 572, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 667, 572, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 712, 572, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 712, 572, 0)
            End Select
        Next
        ' Middle group of row y 572, five boxes ending at 1309 like the other middle groups.
        W = txt80DDB.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 5 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1129, 572, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1174, 572, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1219, 572, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1264, 572, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1309, 572, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1309, 572, 0)
            End Select
        Next
        W = txt80E.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            ' Eight-box group from 1588 to 1904: "250000" (length 6) gives i = 0 mapped to 0 + 8 -
            ' 6 = 2, x 1675, leaving boxes 1588 and 1633 blank.
            Select Case i + 8 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1588, 572, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1633, 572, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1675, 572, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1723, 572, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1768, 572, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1814, 572, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1858, 572, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1904, 572, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1904, 572, 0)
            End Select
        Next
        ' Row y 492 starts with the standard left six-box grid.
        W = txt80EE.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 6 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 480, 492, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 532, 492, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 577, 492, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 622, 492, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 667, 492, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 712, 492, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 712, 492, 0)
            End Select
        Next
        ' Eight boxes from 992 to 1309, wider than the other middle groups, so they start further
        ' left while keeping the same right edge.
        W = txt80G.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 8 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 992, 492, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1036, 492, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1080, 492, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1129, 492, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1174, 492, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1219, 492, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1264, 492, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1309, 492, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1309, 492, 0)
            End Select
        Next
        ' Right-hand five-box group of row y 492, the same x grid as the one on row y 652.
        W = txt80GG.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 5 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1723, 492, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1768, 492, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1814, 492, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1858, 492, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1904, 492, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1904, 492, 0)
            End Select
        Next
        ' Row y 422 begins with an eight-box group from 388 to 712. It extends two boxes further
        ' left than the six-box rows, but ends at the same x 712.
        W = txt80GGA.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 8 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 388, 422, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 435, 422, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 480, 422, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 532, 422, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 577, 422, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 622, 422, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 667, 422, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 712, 422, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 712, 422, 0)
            End Select
        Next
        ' Eight boxes from 992 to 1309, the same grid as the middle group of row y 492.
        W = txt80GGC.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 8 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 992, 422, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1036, 422, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1080, 422, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1129, 422, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1174, 422, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1219, 422, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1264, 422, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1309, 422, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1309, 422, 0)
            End Select
        Next
        ' Right-hand six-box group of row y 422, from 1675 to 1904.
        W = txt80RRB.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 6 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1675, 422, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1723, 422, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1768, 422, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1814, 422, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1858, 422, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1904, 422, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1904, 422, 0)
            End Select
        Next
        ' Row y 345 starts with the standard left six-box grid.
        W = txt80QQB.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 6 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 480, 345, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 532, 345, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 577, 345, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 622, 345, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 667, 345, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 712, 345, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 712, 345, 0)
            End Select
        Next
        ' Middle five-box group of row y 345, from 1129 to 1309.
        W = txt80TTA.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 5 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1129, 345, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1174, 345, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1219, 345, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1264, 345, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1309, 345, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1309, 345, 0)
            End Select
        Next
        ' Right-hand group of the same row, six boxes from 1675 to 1904.
        W = txt80U.Text
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 6 - W.Length
                Case 0
                    ' Drawn at y 352, seven units higher than the other boxes of this row (y 345).
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1675, 352, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1723, 352, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1768, 352, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1814, 352, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1858, 352, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1904, 352, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1904, 352, 0)
            End Select
        Next
        ' Total deduction uses the 12-box amount grid on row y 272 and has no sign handling.
        lpdfContent.SetFontAndSize(bfBold, 30.0)
        W = txtTotalDeduction.Text

        lpdfContent.SetCharacterSpacing(0)
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 12 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1400, 272, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1445, 272, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1490, 272, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1535, 272, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1580, 272, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1625, 272, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1670, 272, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1722, 272, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1767, 272, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1812, 272, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1857, 272, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1902, 272, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1902, 272, 0)
            End Select
        Next
        ' Last amount row, y 192. A negative value gets the size-60 minus at x 1355, and its
        ' absolute value is right-aligned like the other signed rows.
        If Val(txtTaxableIncome.Text) < 0 Then   ' For Negative -valued result
            lpdfContent.SetFontAndSize(bfBold, 60.0)
            lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "-", 1355, 192, 0)
            lpdfContent.SetFontAndSize(bfBold, 30.0)
            ' As at the earlier signed rows, the negated Double becomes a String when assigned to
            ' W, so the loop below sees only the digits.
            W = -Val(txtTaxableIncome.Text)
        Else
            lpdfContent.SetFontAndSize(bfBold, 30.0)
            W = txtTaxableIncome.Text
        End If

        lpdfContent.SetCharacterSpacing(0)
        ' Right-aligned into 12 boxes from 1400 to 1902; text longer than 12 characters hits Case
        ' Else and draws "0" at x 1902.
        For i = W.Length - 1 To 0 Step -1
            Dim txtChar As String = W.Substring(i, 1)
            Select Case i + 12 - W.Length
                Case 0
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1400, 192, 0)
                Case 1
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1445, 192, 0)
                Case 2
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1490, 192, 0)
                Case 3
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1535, 192, 0)
                Case 4
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1580, 192, 0)
                Case 5
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1625, 192, 0)
                Case 6
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1670, 192, 0)
                Case 7
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1722, 192, 0)
                Case 8
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1767, 192, 0)
                Case 9
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1812, 192, 0)
                Case 10
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1857, 192, 0)
                Case 11
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, txtChar, 1902, 192, 0)
                Case Else
                    lpdfContent.ShowTextAligned(Element.ALIGN_JUSTIFIED, "0", 1902, 192, 0)
            End Select
        Next

        ' Closes the text object opened by BeginText; it must come before document.Close so the
        ' page content is complete when it is written.
        lpdfContent.EndText()
        ' Finishes the page and writes the finished PDF into the file stream; the output is not a
        ' readable PDF until this has run.
        document.Close()
        ' Closed only after the document, because document.Close is what writes the PDF's final
        ' bytes into this stream.
        fs.Close()
        ' Releases the template, which has stayed open all along because the imported page was
        ' read from it while the output was written.
        reader.Close()
    End Sub

End Class
