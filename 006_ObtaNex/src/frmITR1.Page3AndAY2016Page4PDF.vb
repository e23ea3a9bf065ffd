' Fills two pages of income tax return PDF templates from the form's text boxes and spreadsheet
' grids, and writes each page to its own file under Temp\<computer name> next to the program. Each
' method reads a template from the ITR folder and copies one page of it onto a new document
' through a PdfWriter. It then draws values over that page at fixed coordinates, using one bold
' Helvetica base font on the writer's direct content. PopulateITRPage3 places most values one
' character per printed box, while PopulateITRAY2016Page4 writes whole strings, right-aligning the
' amounts and wrapping one tenant field in a column. Both follow the same order: open the
' document, lay down the template page, draw text between BeginText and EndText, then close the
' document, the file stream and the reader.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.pdf.PdfWriter
Imports System.IO

Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds ITR1_2015-3.pdf from page 3 of ITR1_2015.pdf. It draws the PAN and the three name
    ''' parts from the text boxes, up to four rows of sprTDS2 and up to 27 rows of sprIT, mostly one
    ''' character per box. FileMode.Create replaces any earlier output on each call.
    ''' </summary>
    Private Sub PopulateITRPage3()
        Dim ipa As Integer
        Dim xpdfsource As String
        Dim xpdfdestination As String

        ' The output folder is named after the machine, so runs on different computers write to
        ' different folders; it is created only when it does not exist yet.
        If Directory.Exists(Application.StartupPath & "\Temp\" + SystemInformation.ComputerName) = False Then
            Directory.CreateDirectory(Application.StartupPath & "\Temp\" + SystemInformation.ComputerName)
        End If

        xpdfsource = Application.StartupPath & "\ITR\ITR1_2015.pdf"
        xpdfdestination = Application.StartupPath & "\Temp\" + SystemInformation.ComputerName + "\ITR1_2015-3.pdf"

        ' The new document takes its size from page 1 of the template even though page 3 is the
        ' one drawn; GetPageSizeWithRotation applies the page's rotation, swapping width and
        ' height for a quarter turn.
        Dim xitrrdr As New PdfReader(xpdfsource)
        Dim xitrpgsize As Rectangle = xitrrdr.GetPageSizeWithRotation(1)

        Dim xitrdoc As New Document(xitrpgsize)
        Dim xitrfs As New FileStream(xpdfdestination, FileMode.Create, FileAccess.Write)
        Dim xitrwriter As PdfWriter = PdfWriter.GetInstance(xitrdoc, xitrfs)
        ' Opening the document starts the first page, which receives the template and all the text
        ' below.
        xitrdoc.Open()

        Dim xitrfont As BaseFont
        ' Helvetica-Bold is one of the standard PDF fonts, so it is referenced rather than
        ' embedded, with Windows-1252 encoding for the drawn strings.
        xitrfont = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, BaseFont.NOT_EMBEDDED)

        Dim xitrcb As PdfContentByte
        xitrcb = xitrwriter.DirectContent

        Dim xitrpage As PdfImportedPage
        Dim gstr As String
        Dim gchar As String
        ' GetImportedPage wraps page 3 of the template as a reusable template object; AddTemplate
        ' at 0,0 paints it first, so every string drawn afterwards sits on top of it.
        xitrpage = xitrwriter.GetImportedPage(xitrrdr, 3)
        xitrcb.AddTemplate(xitrpage, 0, 0)

        ' From here on, a runtime error skips only the statement that raised it and execution
        ' carries on, so the method still reaches EndText and the Close calls. Errors before this
        ' line, such as a missing template file, still go to the caller.
        On Error Resume Next

        xitrcb.SetColorFill(BaseColor.BLACK)
        xitrcb.SetFontAndSize(xitrfont, 30)

        ' All text in this method is drawn inside this one text block. Every ShowTextAligned call
        ' passes Element.ALIGN_JUSTIFIED, which ShowTextAligned handles like left alignment, so
        ' each x is where the character starts.
        xitrcb.BeginText()
        xitrcb.SetFontAndSize(xitrfont, 30)

        ' The PAN is uppercased and placed in ten boxes on y 2740. The gaps between boxes are 50
        ' or 60 units, which is why each index has its own x. A character past the tenth matches
        ' no case and is dropped.
        gstr = txtPAN.Text.ToUpper

        xitrcb.SetCharacterSpacing(0)
        ' An empty string runs this loop zero times and leaves the boxes blank; the same holds for
        ' every per-character loop below.
        For ipa = 0 To gstr.Length - 1
            gchar = gstr.Substring(ipa, 1)
            Select Case ipa
                Case 0
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 935, 2740, 0)
                Case 1
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 995, 2740, 0)
                Case 2
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1055, 2740, 0)
                Case 3
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1105, 2740, 0)
                Case 4
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1165, 2740, 0)
                Case 5
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1215, 2740, 0)
                Case 6
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1275, 2740, 0)
                Case 7
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1335, 2740, 0)
                Case 8
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1395, 2740, 0)
                Case 9
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1455, 2740, 0)
            End Select
        Next

        'Name
        xitrcb.SetFontAndSize(xitrfont, 30)
        ' The first name is cut to 18 characters, one per box. The boxes are 40 units apart, so
        ' character i lands at x = 80 + 40*i; for example, the sixth letter (i=5) goes to 280.
        gstr = Microsoft.VisualBasic.Left(txtFirstName.Text.ToUpper, 18)

        xitrcb.SetCharacterSpacing(0)
        For ipa = 0 To gstr.Length - 1
            gchar = gstr.Substring(ipa, 1)
            Select Case ipa
                Case 0
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 80, 2620, 0)
                Case 1
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 120, 2620, 0)
                Case 2
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 160, 2620, 0)
                Case 3
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 200, 2620, 0)
                Case 4
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 240, 2620, 0)
                Case 5
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 280, 2620, 0)
                Case 6
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 320, 2620, 0)
                Case 7
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 360, 2620, 0)
                Case 8
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 400, 2620, 0)
                Case 9
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 440, 2620, 0)
                Case 10
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 480, 2620, 0)
                Case 11
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 520, 2620, 0)
                Case 12
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 560, 2620, 0)
                Case 13
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 600, 2620, 0)
                Case 14
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 640, 2620, 0)
                Case 15
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 680, 2620, 0)
                Case 16
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 720, 2620, 0)
                Case 17
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 760, 2620, 0)
            End Select
        Next

        xitrcb.SetFontAndSize(xitrfont, 30)

        ' The middle name takes at most 11 characters on the same line as the first name, with x =
        ' 840 + 40*i.
        gstr = Microsoft.VisualBasic.Left(txtMiddleName.Text.ToUpper, 11)

        xitrcb.SetCharacterSpacing(0)
        For ipa = 0 To gstr.Length - 1
            gchar = gstr.Substring(ipa, 1)
            Select Case ipa
                Case 0
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 840, 2620, 0)
                Case 1
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 880, 2620, 0)
                Case 2
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 920, 2620, 0)
                Case 3
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 960, 2620, 0)
                Case 4
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1000, 2620, 0)
                Case 5
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1040, 2620, 0)
                Case 6
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1080, 2620, 0)
                Case 7
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1120, 2620, 0)
                Case 8
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1160, 2620, 0)
                Case 9
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1200, 2620, 0)
                Case 10
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1240, 2620, 0)
            End Select
        Next

        xitrcb.SetFontAndSize(xitrfont, 30)
        ' The last name takes at most 15 characters at x = 1328 + 40*i, so the fifteenth (i=14)
        ' sits at 1888.
        gstr = Microsoft.VisualBasic.Left(txtLastName.Text.ToUpper, 15)

        xitrcb.SetCharacterSpacing(0)
        For ipa = 0 To gstr.Length - 1
            gchar = gstr.Substring(ipa, 1)
            Select Case ipa
                Case 0
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1328, 2620, 0)
                Case 1
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1368, 2620, 0)
                Case 2
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1408, 2620, 0)
                Case 3
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1448, 2620, 0)
                Case 4
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1488, 2620, 0)
                Case 5
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1528, 2620, 0)
                Case 6
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1568, 2620, 0)
                Case 7
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1608, 2620, 0)
                Case 8
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1648, 2620, 0)
                Case 9
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1688, 2620, 0)
                Case 10
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1728, 2620, 0)
                Case 11
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1768, 2620, 0)
                Case 12
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1808, 2620, 0)
                Case 13
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1848, 2620, 0)
                Case 14
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1888, 2620, 0)
            End Select
        Next

        ' This is the baseline above the first deductor row. Each row steps 96 units down before
        ' it is drawn, so the rows land at 2376, 2280, 2184 and 2088.
        Dim lintY As Double = 2472
        Dim i As Integer

        'sprTDS2 Deductee
        For i = 0 To sprTDS2_Sheet1.NonEmptyRowCount - 1
            ' Only the first four sprTDS2 rows fit on the page; from index 4 on, the loop ends.
            If i > 3 Then
                Exit For
            End If

            lintY = lintY - 96

            'sprTDS2 Deductee TAN
            xitrcb.SetFontAndSize(xitrfont, 20)

            ' The TAN goes into ten boxes 25 units apart, starting at x 165 on the row baseline,
            ' in 20-point type. Characters past the tenth are dropped.
            gstr = UCase(sprTDS2_Sheet1.Cells(i, 1).Text)

            xitrcb.SetCharacterSpacing(0)
            For ipa = 0 To gstr.Length - 1
                gchar = gstr.Substring(ipa, 1)
                Select Case ipa
                    Case 0
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 165, CSng(lintY), 0)
                    Case 1
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 190, CSng(lintY), 0)
                    Case 2
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 215, CSng(lintY), 0)
                    Case 3
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 240, CSng(lintY), 0)
                    Case 4
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 265, CSng(lintY), 0)
                    Case 5
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 290, CSng(lintY), 0)
                    Case 6
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 315, CSng(lintY), 0)
                    Case 7
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 340, CSng(lintY), 0)
                    Case 8
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 365, CSng(lintY), 0)
                    Case 9
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 390, CSng(lintY), 0)
                End Select
            Next

            'Deductor Name
            If Len(sprTDS2_Sheet1.Cells(i, 2).Text) > 40 Then
                xitrcb.SetFontAndSize(xitrfont, 16)
                gstr = Microsoft.VisualBasic.Left(sprTDS2_Sheet1.Cells(i, 2).Text, 20)
                xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gstr, 450, CSng(lintY + 40), 0)
                gstr = Microsoft.VisualBasic.Mid(sprTDS2_Sheet1.Cells(i, 2).Text, 21, 20)
                xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gstr, 450, CSng(lintY + 20), 0)
                gstr = Microsoft.VisualBasic.Mid(sprTDS2_Sheet1.Cells(i, 2).Text, 41)
                xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gstr, 450, CSng(lintY), 0)
            Else
                ' A name of 21 to 40 characters takes two lines, the second holding everything
                ' from character 21. A name of 20 characters or fewer takes a single line at
                ' lintY+40.
                If Len(sprTDS2_Sheet1.Cells(i, 2).Text) > 20 Then
                    xitrcb.SetFontAndSize(xitrfont, 16)
                    gstr = Microsoft.VisualBasic.Left(sprTDS2_Sheet1.Cells(i, 2).Text, 20)
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gstr, 450, CSng(lintY + 40), 0)
                    gstr = Microsoft.VisualBasic.Mid(sprTDS2_Sheet1.Cells(i, 2).Text, 21)
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gstr, 450, CSng(lintY + 20), 0)
                Else
                    xitrcb.SetFontAndSize(xitrfont, 16)
                    gstr = sprTDS2_Sheet1.Cells(i, 2).Text
                    xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gstr, 450, CSng(lintY + 40), 0)
                End If
            End If

            'BSR Code
            xitrcb.SetFontAndSize(xitrfont, 20)
            ' The BSR code fills eight boxes at lintY+10 from left to right by index. The gaps
            ' vary from 26 to 30 units, hence an explicit x for each box.
            gstr = sprTDS2_Sheet1.Cells(i, 3).Text
            xitrcb.SetCharacterSpacing(0)
            For ipa = 0 To gstr.Length - 1
                gchar = gstr.Substring(ipa, 1)
                Select Case ipa
                    Case 0
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 722, CSng(lintY + 10), 0)
                    Case 1
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 752, CSng(lintY + 10), 0)
                    Case 2
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 782, CSng(lintY + 10), 0)
                    Case 3
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 810, CSng(lintY + 10), 0)
                    Case 4
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 836, CSng(lintY + 10), 0)
                    Case 5
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 864, CSng(lintY + 10), 0)
                    Case 6
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 894, CSng(lintY + 10), 0)
                    Case 7
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 923, CSng(lintY + 10), 0)
                End Select
            Next

            'Serial Number
            xitrcb.SetFontAndSize(xitrfont, 20)
            ' The serial number fills four boxes from x 985, starting at the left, so a
            ' two-character value uses the first two boxes and leaves the others empty.
            gstr = sprTDS2_Sheet1.Cells(i, 4).Text
            xitrcb.SetCharacterSpacing(0)
            For ipa = 0 To gstr.Length - 1
                gchar = gstr.Substring(ipa, 1)
                Select Case ipa
                    Case 0
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 985, CSng(lintY + 10), 0)
                    Case 1
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1025, CSng(lintY + 10), 0)
                    Case 2
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1061, CSng(lintY + 10), 0)
                    Case 3
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1100, CSng(lintY + 10), 0)
                End Select
            Next

            'Tax deducted
            xitrcb.SetFontAndSize(xitrfont, 20)
            ' Val turns the cell into a Double, rounded to whole rupees, and the assignment turns it
            ' back into text. An empty or non-numeric cell becomes "0", drawn in the rightmost box,
            ' and a fraction is rounded, e.g. 1500.5 gives "1501", four characters.
            gstr = Math.Round(Val(sprTDS2_Sheet1.Cells(i, 5).Value), MidpointRounding.AwayFromZero)
            xitrcb.SetCharacterSpacing(0)
            For ipa = 0 To gstr.Length - 1
                gchar = gstr.Substring(ipa, 1)

                ' Right-aligns the amount in eight boxes: slot = index + 8 - length. For "1234",
                ' index 0 lands in slot 4 (x=1268) and the last digit in slot 7 (x=1352). A value
                ' longer than eight characters sends its leading characters below slot 0, where
                ' they are not drawn.
                Select Case ipa + 8 - gstr.Length
                    Case 0
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1156, CSng(lintY + 10), 0)
                    Case 1
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1184, CSng(lintY + 10), 0)
                    Case 2
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1212, CSng(lintY + 10), 0)
                    Case 3
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1240, CSng(lintY + 10), 0)
                    Case 4
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1268, CSng(lintY + 10), 0)
                    Case 5
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1296, CSng(lintY + 10), 0)
                    Case 6
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1324, CSng(lintY + 10), 0)
                    Case 7
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1352, CSng(lintY + 10), 0)
                End Select
            Next

            'Gross Amount
            xitrcb.SetFontAndSize(xitrfont, 20)
            ' The gross amount uses the same right alignment into eight boxes, from x 1410 in
            ' steps of 28. For 250000 (six digits) the slot is index + 2, so the first digit goes
            ' to slot 2 (x 1466) and the last to slot 7 (x 1606).
            gstr = Math.Round(Val(sprTDS2_Sheet1.Cells(i, 6).Value), MidpointRounding.AwayFromZero)
            xitrcb.SetCharacterSpacing(0)
            For ipa = 0 To gstr.Length - 1
                gchar = gstr.Substring(ipa, 1)

                Select Case ipa + 8 - gstr.Length
                    Case 0
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1410, CSng(lintY + 10), 0)
                    Case 1
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1438, CSng(lintY + 10), 0)
                    Case 2
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1466, CSng(lintY + 10), 0)
                    Case 3
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1494, CSng(lintY + 10), 0)
                    Case 4
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1522, CSng(lintY + 10), 0)
                    Case 5
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1550, CSng(lintY + 10), 0)
                    Case 6
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1578, CSng(lintY + 10), 0)
                    Case 7
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1606, CSng(lintY + 10), 0)
                End Select
            Next

            'TDS Deposited
            xitrcb.SetFontAndSize(xitrfont, 20)
            ' TDS deposited is the third amount column, right-aligned in eight boxes from x 1700
            ' to 1896, 28 units apart. A single-digit result sits alone at x 1896.
            gstr = Math.Round(Val(sprTDS2_Sheet1.Cells(i, 7).Value), MidpointRounding.AwayFromZero)
            xitrcb.SetCharacterSpacing(0)
            For ipa = 0 To gstr.Length - 1
                gchar = gstr.Substring(ipa, 1)

                Select Case ipa + 8 - gstr.Length
                    Case 0
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1700, CSng(lintY + 10), 0)
                    Case 1
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1728, CSng(lintY + 10), 0)
                    Case 2
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1756, CSng(lintY + 10), 0)
                    Case 3
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1784, CSng(lintY + 10), 0)
                    Case 4
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1812, CSng(lintY + 10), 0)
                    Case 5
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1840, CSng(lintY + 10), 0)
                    Case 6
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1868, CSng(lintY + 10), 0)
                    Case 7
                        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1896, CSng(lintY + 10), 0)
                End Select
            Next
        Next

        ' Tax-payment rows start at row 5 of sprIT, and rows 0 to 4 are not read here. The
        ' baseline drops 68 units before each row, so row 5 is drawn at 1810.
        lintY = 1878
        ' With five or fewer non-empty rows there are no payment rows, and the whole block is
        ' skipped.
        If sprIT_Sheet1.NonEmptyRowCount > 5 Then
            For i = 5 To sprIT_Sheet1.NonEmptyRowCount - 1
                ' The loop stops after row 31, so at most 27 rows are drawn; the lowest possible
                ' one sits at y 1878 - 68*27 = 42.
                If i = 32 Then
                    Exit For
                End If

                lintY = lintY - 68

                'sprIT Section Code
                xitrcb.SetFontAndSize(xitrfont, 30)
                ' The section code is right-aligned into seven boxes with slot = index + 7 -
                ' length, and it keeps its typed case. For 80C the slot is index + 4, so 8 goes to
                ' x 414, 0 to 475 and C to 518. The loop runs from the last character back, but
                ' each x depends only on the index, so the order changes nothing on the page.
                gstr = sprIT_Sheet1.Cells(i, 2).Text
                xitrcb.SetCharacterSpacing(0)
                For ipa = gstr.Length - 1 To 0 Step -1
                    gchar = gstr.Substring(ipa, 1)

                    Select Case ipa + 7 - gstr.Length
                        Case 0
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 180, CSng(lintY), 0)
                        Case 1
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 240, CSng(lintY), 0)
                        Case 2
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 297, CSng(lintY), 0)
                        Case 3
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 357, CSng(lintY), 0)
                        Case 4
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 414, CSng(lintY), 0)
                        Case 5
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 475, CSng(lintY), 0)
                        Case 6
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 518, CSng(lintY), 0)
                    End Select
                Next

                'Tax Paid Date
                If IsDate(sprIT_Sheet1.Cells(i, 3).Text) Then
                    ' Only a cell that IsDate accepts is drawn; any other value leaves the eight
                    ' date boxes empty. CDate parses with the current culture, and ddMMyyyy always
                    ' gives eight digits (two for the day, two for the month, four for the year),
                    ' one per box from x 665.
                    xitrcb.SetFontAndSize(xitrfont, 30)
                    gstr = CDate(sprIT_Sheet1.Cells(i, 3).Text).ToString("ddMMyyyy")
                    xitrcb.SetCharacterSpacing(0)
                    For ipa = gstr.Length - 1 To 0 Step -1
                        gchar = gstr.Substring(ipa, 1)
                        Select Case ipa
                            Case 0
                                xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 665, CSng(lintY), 0)
                            Case 1
                                xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 720, CSng(lintY), 0)
                            Case 2
                                xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 775, CSng(lintY), 0)
                            Case 3
                                xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 830, CSng(lintY), 0)
                            Case 4
                                xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 885, CSng(lintY), 0)
                            Case 5
                                xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 940, CSng(lintY), 0)
                            Case 6
                                xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 995, CSng(lintY), 0)
                            Case 7
                                xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1054, CSng(lintY), 0)
                        End Select
                    Next
                End If

                'Tax Paid Serial
                xitrcb.SetFontAndSize(xitrfont, 30)
                ' The serial fills up to five boxes 55 units apart from x 1230, starting at the
                ' left; characters past the fifth are dropped.
                gstr = sprIT_Sheet1.Cells(i, 4).Text
                xitrcb.SetCharacterSpacing(0)
                For ipa = gstr.Length - 1 To 0 Step -1
                    gchar = gstr.Substring(ipa, 1)

                    Select Case ipa
                        Case 0
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1230, CSng(lintY), 0)
                        Case 1
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1285, CSng(lintY), 0)
                        Case 2
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1340, CSng(lintY), 0)
                        Case 3
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1395, CSng(lintY), 0)
                        Case 4
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1450, CSng(lintY), 0)
                    End Select
                Next

                'Tax Paid Amount
                xitrcb.SetFontAndSize(xitrfont, 30)
                ' The amount is rounded like the TDS amounts and right-aligned with slot = index +
                ' 8 - length, here in 30-point type with gaps of 44 to 48 units. For 12000 the
                ' slots are 3 to 7, so x runs from 1723 to 1907.
                gstr = Math.Round(Val(sprIT_Sheet1.Cells(i, 5).Value), MidpointRounding.AwayFromZero)
                xitrcb.SetCharacterSpacing(0)
                For ipa = gstr.Length - 1 To 0 Step -1
                    gchar = gstr.Substring(ipa, 1)

                    Select Case ipa + 8 - gstr.Length
                        Case 0
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1582, CSng(lintY), 0)
                        Case 1
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1630, CSng(lintY), 0)
                        Case 2
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1675, CSng(lintY), 0)
                        Case 3
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1723, CSng(lintY), 0)
                        Case 4
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1767, CSng(lintY), 0)
                        Case 5
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1815, CSng(lintY), 0)
                        Case 6
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1859, CSng(lintY), 0)
                        Case 7
                            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gchar, 1907, CSng(lintY), 0)
                    End Select
                Next
            Next
        End If

        ' This ends the single text block. Closing the document then writes the finished PDF to
        ' the stream. The reader is closed last because the imported page's content is copied from
        ' it while the document is being finished.
        xitrcb.EndText()
        xitrdoc.Close()
        xitrfs.Close()
        xitrrdr.Close()
    End Sub

    ''' <summary>
    ''' Builds ITR1_2016-4.pdf from page 4 of ITR1_2016.pdf, using the same setup as
    ''' PopulateITRPage3 but in 8-point type with whole strings instead of per-character boxes. It
    ''' draws the PAN, seven asset values from text boxes and up to 16 tenant rows from sprTDS1.
    ''' </summary>
    Private Sub PopulateITRAY2016Page4()
        Dim i As Integer
        Dim xpdfsource As String
        Dim xpdfdestination As String

        If Directory.Exists(Application.StartupPath & "\Temp\" + SystemInformation.ComputerName) = False Then
            Directory.CreateDirectory(Application.StartupPath & "\Temp\" + SystemInformation.ComputerName)
        End If

        xpdfsource = Application.StartupPath & "\ITR\ITR1_2016.pdf"
        xpdfdestination = Application.StartupPath & "\Temp\" + SystemInformation.ComputerName + "\ITR1_2016-4.pdf"

        Dim xitrrdr As New PdfReader(xpdfsource)
        Dim xitrpgsize As Rectangle = xitrrdr.GetPageSizeWithRotation(1)

        Dim xitrdoc As New Document(xitrpgsize)
        Dim xitrfs As New FileStream(xpdfdestination, FileMode.Create, FileAccess.Write)
        Dim xitrwriter As PdfWriter = PdfWriter.GetInstance(xitrdoc, xitrfs)
        xitrdoc.Open()

        Dim xitrfont As BaseFont
        xitrfont = BaseFont.CreateFont("Helvetica-Bold", BaseFont.CP1252, BaseFont.NOT_EMBEDDED)

        Dim xitrcb As PdfContentByte
        xitrcb = xitrwriter.DirectContent

        Dim xitrpage As PdfImportedPage
        Dim gstr As String
        ' Page 4 of the template is imported here, while the document size still comes from page
        ' 1.
        xitrpage = xitrwriter.GetImportedPage(xitrrdr, 4)
        xitrcb.AddTemplate(xitrpage, 0, 0)

        ' As in PopulateITRPage3, any error after this point only skips the statement that failed.
        On Error Resume Next

        xitrcb.SetColorFill(BaseColor.BLACK)
        xitrcb.SetFontAndSize(xitrfont, 8)

        xitrcb.BeginText()
        xitrcb.SetFontAndSize(xitrfont, 8)

        gstr = txtPAN.Text.ToUpper

        ' The PAN is drawn as one string. A character spacing of 16 adds that much space after
        ' each character, spreading the letters across the boxes from x 164.
        xitrcb.SetCharacterSpacing(16)
        xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gstr, 164, 785, 0)

        'Land
        xitrcb.SetFontAndSize(xitrfont, 8)
        gstr = txtLand.Text
        ' Character spacing goes back to 0 here because the 16 set for the PAN would otherwise
        ' carry over. The asset values are drawn as typed, not rounded, and ALIGN_RIGHT makes each
        ' one end at x 556.
        xitrcb.SetCharacterSpacing(0)
        xitrcb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, gstr, 556, 695, 0)

        'Building
        xitrcb.SetFontAndSize(xitrfont, 8)
        gstr = txtBuilding.Text
        xitrcb.SetCharacterSpacing(0)
        xitrcb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, gstr, 556, 682, 0)

        'Cash in Hand
        xitrcb.SetFontAndSize(xitrfont, 8)
        gstr = txtCashInHand.Text
        xitrcb.SetCharacterSpacing(0)
        xitrcb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, gstr, 556, 658, 0)

        'Jewellery
        xitrcb.SetFontAndSize(xitrfont, 8)
        gstr = txtJewellery.Text
        xitrcb.SetCharacterSpacing(0)
        xitrcb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, gstr, 556, 645, 0)

        'Vehicles
        xitrcb.SetFontAndSize(xitrfont, 8)
        gstr = txtVehicles.Text
        xitrcb.SetCharacterSpacing(0)
        xitrcb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, gstr, 556, 632, 0)

        'Total Assets
        xitrcb.SetFontAndSize(xitrfont, 8)
        gstr = txtTotalAsset.Text
        xitrcb.SetCharacterSpacing(0)
        xitrcb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, gstr, 556, 619, 0)

        'Asset or Liability
        xitrcb.SetFontAndSize(xitrfont, 8)
        gstr = txtAssetLiability.Text
        xitrcb.SetCharacterSpacing(0)
        ' The rows sit 13 units apart, except for a 24-unit gap between 682 and 658.
        xitrcb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, gstr, 556, 606, 0)

        Dim lstrTenant As String
        ' This is the baseline of the first tenant row; it drops 22 units after each row is drawn.
        Dim lintY As Long = 466

        'sprTDS1 Tenant
        For i = 3 To sprTDS1_Sheet1.NonEmptyRowCount - 1
            If i = 19 Then
                Exit For
            End If

            'Tenant Details VRC-01
            xitrcb.SetFontAndSize(xitrfont, 8)
            gstr = sprTDS1_Sheet1.Cells(i, 1).Text.ToUpper
            xitrcb.SetCharacterSpacing(0)
            ' The first column is uppercased and left-aligned from x 85.
            xitrcb.ShowTextAligned(Element.ALIGN_JUSTIFIED, gstr, 85, lintY, 0)

            'Tenant Details VRC-02
            xitrcb.SetFontAndSize(xitrfont, 8)
            xitrcb.SetCharacterSpacing(0)

            ' The second column is set as a wrapped paragraph through a ColumnText on the same
            ' content byte. The column is 152 units wide (x 182 to 334), with its top at lintY+11,
            ' its bottom at y 0 and 10-unit leading. The next row is drawn 22 units lower.
            Dim ct As ColumnText = New ColumnText(xitrcb)
            ' Trim removes leading and trailing spaces, so the wrapped text starts at the column's
            ' left edge.
            lstrTenant = sprTDS1_Sheet1.Cells(i, 2).Text.Trim
            Dim p1 As Paragraph = New Paragraph(lstrTenant)
            ' The paragraph uses its own font at size 8, not xitrfont, so this column's typeface
            ' can differ from the rest of the page.
            p1.Font.Size = 8
            ' we add the paragraph to a simple column
            ct.SetSimpleColumn(p1, 182, lintY + 11, 334, 0, 10, Element.ALIGN_LEFT)

            ''sprTDS1 Tenant Products
            xitrcb.SetFontAndSize(xitrfont, 8)
            gstr = sprTDS1_Sheet1.Cells(i, 3).Text
            xitrcb.SetCharacterSpacing(0)
            ' The third and fourth columns are right-aligned and end at x 410 and x 526.
            xitrcb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, gstr, 410, lintY, 0)

            ''sprTDS1 Tenant With Which PAN Linked
            xitrcb.SetFontAndSize(xitrfont, 8)
            gstr = sprTDS1_Sheet1.Cells(i, 4).Text
            xitrcb.SetCharacterSpacing(0)
            xitrcb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, gstr, 526, lintY, 0)
            ' ColumnText.Go writes its own text block, and PDF does not allow one text block
            ' inside another. So the open block is ended first, and a new one is begun for the
            ' next row; the EndText after the loop closes the last of them.
            xitrcb.EndText()
            ct.Go()
            xitrcb.BeginText()

            lintY = lintY - 22
        Next

        ' This closes the block begun before the loop or in the last row, even when the tenant
        ' grid has no rows. Then the document, stream and reader close in the same order as in
        ' PopulateITRPage3.
        xitrcb.EndText()
        xitrdoc.Close()
        xitrfs.Close()
        xitrrdr.Close()
    End Sub

End Class
