' Builds a one-page PDF by copying page 3 of the ITR1 template and writing the PAN text box and
' rows from four grid sheets onto it at fixed page coordinates. The result is written to a folder
' named after this computer under the startup path, and an earlier file there is replaced on each
' run. All plain text goes through one Helvetica-Bold text block. That block is closed before each
' wrapped ColumnText paragraph is laid out and reopened after it. Each section draws only as many
' rows as the form has space for, and extra grid rows are not printed.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

#Region "ITR1 AY2016-17"
    ''' <summary>
    ''' Fills page 3 in four bands from top to bottom: a grid with up to five rows, then TDS1 with
    ''' up to three, TDS2 with up to four, and TCS with up to two. Errors raised before the On Error
    ''' statement, such as a missing template or a locked output file, go up to the caller. Errors
    ''' raised after it are skipped.
    ''' </summary>
    Private Sub PopulateITRAY2016Page3()
        ' The output folder is keyed on the computer name. CreateDirectory also creates the Temp
        ' folder if it does not exist yet.
        If Not Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName) Then
            Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName)
        End If
        Dim PdfTemplate As String = Application.StartupPath & "\ITR\ITR1_2016.pdf"
        ' FileMode.Create overwrites any existing ITR1_2016-3.pdf in that folder.
        Dim NewPdfFile As String = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2016-3.pdf"
        Dim Reader = New PdfReader(PdfTemplate)
        ' The new document takes the page size and rotation of template page 1, so template page 3
        ' must have the same size for the coordinates below to line up.
        Dim ReaderRotated As Rectangle = Reader.GetPageSizeWithRotation(1)
        Dim Document = New Document(ReaderRotated)
        Dim FileStream = New FileStream(NewPdfFile, FileMode.Create, FileAccess.Write)
        Dim Writer = PdfWriter.GetInstance(Document, FileStream)
        Document.Open()
        Dim pdfFont = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
        Dim pdfContentByte = Writer.DirectContent
        ' Page numbers in PdfReader start at 1, so this is the third page of the template.
        Dim ImportedPage = Writer.GetImportedPage(Reader, 3)
        ' The imported page is drawn at the origin as the background, and everything written
        ' afterwards lands on top of it.
        pdfContentByte.AddTemplate(ImportedPage, 0, 0)
        Dim strData As String
        Dim icntr As Integer

        ' From here on, a failing statement is skipped and execution continues with the next one.
        ' A bad cell therefore does not stop the remaining rows or the closing of the document and
        ' files at the end.
        On Error Resume Next
        'Page 3 Name
        pdfContentByte.SetColorFill(BaseColor.BLACK)
        pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
        pdfContentByte.BeginText()
        pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
        strData = txtPAN.Text.ToUpper
        ' A wide character spacing pushes each PAN character apart so that it falls into its own
        ' printed box.
        pdfContentByte.SetCharacterSpacing(16)
        ' ShowTextAligned shifts x only for centre (1) and right (2) alignment, so 3 draws
        ' left-aligned starting at x. Later calls with 2 end the text at x.
        pdfContentByte.ShowTextAligned(3, strData, 164, 785, 0)

        ' Rows step down 15 points from 700, so the five allowed rows sit at y = 700, 685, 670,
        ' 655 and 640.
        Dim yCordinate As Long = 700
        For icntr = 0 To sprIT_Sheet1.NonEmptyRowCount - 1
            ' The form has room for five rows, so any further non-empty rows are ignored.
            If icntr = 5 Then Exit For
            pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
            strData = sprIT_Sheet1.Cells(icntr, 2).Text
            pdfContentByte.SetCharacterSpacing(15)
            pdfContentByte.ShowTextAligned(3, strData, 78, yCordinate, 0)
            ' A date is printed only when the cell parses as one. For example, 5 March 2016
            ' becomes "05032016", spaced 14 points apart so that each digit takes a box.
            If IsDate(sprIT_Sheet1.Cells(icntr, 3).Text) Then
                pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
                strData = CDate(sprIT_Sheet1.Cells(icntr, 3).Text).ToString("ddMMyyyy")
                pdfContentByte.SetCharacterSpacing(14)
                pdfContentByte.ShowTextAligned(3, strData, 208, yCordinate, 0)
            End If
            pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
            strData = sprIT_Sheet1.Cells(icntr, 4).Text
            pdfContentByte.SetCharacterSpacing(14)
            ' These amounts are right-aligned, so their last character ends at x = 435. Character
            ' spacing widens the string leftward from that point.
            pdfContentByte.ShowTextAligned(2, strData, 435, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
            strData = sprIT_Sheet1.Cells(icntr, 5).Text
            pdfContentByte.SetCharacterSpacing(13.5)
            pdfContentByte.ShowTextAligned(2, strData, 574, yCordinate, 0)
            yCordinate = yCordinate - 15
        Next
        ' The TDS1 band holds up to three rows, 18 points apart, at y = 543, 525 and 507.
        yCordinate = 543
        For icntr = 0 To sprTDS1_Sheet1.NonEmptyRowCount - 1
            If icntr = 3 Then Exit For
            pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
            strData = sprTDS1_Sheet1.Cells(icntr, 1).Text.ToUpper
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 78, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
            pdfContentByte.SetCharacterSpacing(0)

            ' The column 2 text may be too long for one line. It is wrapped in a column from x 178
            ' to 330 whose top is 11 points above the row baseline, with 10-point leading and a
            ' bottom at 0.
            Dim objcolumn As New ColumnText(pdfContentByte)
            strData = sprTDS1_Sheet1.Cells(icntr, 2).Text.Trim
            Dim phra As New Paragraph(strData)
            ' This sets only the size of the paragraph's own font. The wrapped text therefore does
            ' not use the bold base font set on the content byte.
            phra.Font.Size = 8.0
            objcolumn.SetSimpleColumn(phra, 178, yCordinate + 11, 330, 0, 10.0F, Element.ALIGN_LEFT)

            pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
            strData = sprTDS1_Sheet1.Cells(icntr, 3).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 410, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
            strData = sprTDS1_Sheet1.Cells(icntr, 4).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 526, yCordinate, 0)
            ' ColumnText.Go emits its own text operators. The open text block is ended before Go
            ' and restarted after it, so the begin/end pairs stay balanced for the next row.
            pdfContentByte.EndText()
            objcolumn.Go()
            pdfContentByte.BeginText()
            yCordinate = yCordinate - 18
        Next

        ' TDS2 rows are written out one by one with uneven gaps. The rows sit at y = 382, 362 (382
        ' − 20), 332 (362 − 30) and 312 (332 − 20).
        yCordinate = 382
        ' Each block checks NonEmptyRowCount against its own row index, so sheet rows 0–3 appear
        ' only when that many non-empty rows exist.
        If sprTDS2_Sheet1.NonEmptyRowCount > 0 Then
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(0, 1).Text.ToUpper
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 78, yCordinate, 0)

            Dim objcolumn As New ColumnText(pdfContentByte)
            strData = sprTDS2_Sheet1.Cells(0, 2).Text
            Dim phra As New Paragraph(strData)
            phra.Font.Size = 7.0
            ' The wrapped text sits in a column from x 132 to 240 with its top 14 points above the
            ' baseline. It is laid out at 7 points, smaller than the 7.5 points used for the other
            ' cells in this band.
            objcolumn.SetSimpleColumn(phra, 132, yCordinate + 14, 240, 0, 10.0F, Element.ALIGN_LEFT)
            pdfContentByte.EndText()
            objcolumn.Go()
            pdfContentByte.BeginText()

            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(0, 3).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 229, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(0, 4).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 280, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(0, 5).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 410, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(0, 6).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 480, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(0, 7).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 550, yCordinate, 0)
        End If
        ' y is lowered even when the row above was skipped, so each TDS2 row keeps its fixed slot
        ' on the form.
        yCordinate = yCordinate - 20
        If sprTDS2_Sheet1.NonEmptyRowCount > 1 Then
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(1, 1).Text.ToUpper
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 78, yCordinate, 0)

            Dim objcolumn As New ColumnText(pdfContentByte)
            strData = sprTDS2_Sheet1.Cells(1, 2).Text
            Dim phra As New Paragraph(strData)
            phra.Font.Size = 7.0
            objcolumn.SetSimpleColumn(phra, 132, yCordinate + 14, 240, 0, 10.0F, Element.ALIGN_LEFT)
            pdfContentByte.EndText()
            objcolumn.Go()
            pdfContentByte.BeginText()

            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(1, 3).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 229, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(1, 4).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 280, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(1, 5).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 410, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(1, 6).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 480, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(1, 7).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 550, yCordinate, 0)
        End If
        ' This gap is 30 points rather than 20, which matches a taller printed row on the
        ' template.
        yCordinate = yCordinate - 30
        If sprTDS2_Sheet1.NonEmptyRowCount > 2 Then
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(2, 1).Text.ToUpper
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 78, yCordinate, 0)

            Dim objcolumn As New ColumnText(pdfContentByte)
            strData = sprTDS2_Sheet1.Cells(2, 2).Text
            Dim phra As New Paragraph(strData)
            phra.Font.Size = 7.0
            objcolumn.SetSimpleColumn(phra, 132, yCordinate + 14, 240, 0, 10.0F, Element.ALIGN_LEFT)
            pdfContentByte.EndText()
            objcolumn.Go()
            pdfContentByte.BeginText()

            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(2, 3).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 229, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(2, 4).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 280, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(2, 5).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 410, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(2, 6).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 480, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(2, 7).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 550, yCordinate, 0)
        End If
        yCordinate = yCordinate - 20
        If sprTDS2_Sheet1.NonEmptyRowCount > 3 Then
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(3, 1).Text.ToUpper
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 78, yCordinate, 0)

            Dim objcolumn As New ColumnText(pdfContentByte)
            strData = sprTDS2_Sheet1.Cells(3, 2).Text
            Dim phra As New Paragraph(strData)
            phra.Font.Size = 7.0
            objcolumn.SetSimpleColumn(phra, 132, yCordinate + 14, 240, 0, 10.0F, Element.ALIGN_LEFT)
            pdfContentByte.EndText()
            objcolumn.Go()
            pdfContentByte.BeginText()

            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(3, 3).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 229, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(3, 4).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 280, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(3, 5).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 410, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(3, 6).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 480, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 7.5!)
            strData = sprTDS2_Sheet1.Cells(3, 7).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 550, yCordinate, 0)
        End If

        ' The TCS band holds at most two rows, 40 points apart, at y = 195 and 155.
        yCordinate = 195
        For icntr = 0 To sprTCS_Sheet1.NonEmptyRowCount - 1
            If icntr = 2 Then Exit For
            pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
            strData = sprTCS_Sheet1.Cells(icntr, 1).Text.ToUpper
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(3, strData, 78, yCordinate, 0)

            Dim objcolumn As New ColumnText(pdfContentByte)
            strData = sprTCS_Sheet1.Cells(icntr, 2).Text
            Dim phra As New Paragraph(strData)
            phra.Font.Size = 8.0
            ' The wrapped column runs from x 158 to 258 and starts 14 points above the baseline,
            ' at the 8-point paragraph size set just above.
            objcolumn.SetSimpleColumn(phra, 158, yCordinate + 14, 258, 0, 10.0F, Element.ALIGN_LEFT)
            pdfContentByte.EndText()
            objcolumn.Go()
            pdfContentByte.BeginText()

            pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
            strData = sprTCS_Sheet1.Cells(icntr, 3).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 330, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
            strData = sprTCS_Sheet1.Cells(icntr, 4).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 420, yCordinate, 0)
            pdfContentByte.SetFontAndSize(pdfFont, 8.0!)
            strData = sprTCS_Sheet1.Cells(icntr, 5).Text
            pdfContentByte.SetCharacterSpacing(0)
            pdfContentByte.ShowTextAligned(2, strData, 520, yCordinate, 0)

            ' The 40-point step leaves room for a wrapped column entry to take several 10-point
            ' lines before the next row starts.
            yCordinate = yCordinate - 40
        Next


        ' This closes the text block left open after the last BeginText. Every path through the
        ' code above ends with a block open, so this call keeps the operators balanced.
        pdfContentByte.EndText()
        ' Closing the document writes the page and finishes the file. The imported template page
        ' is copied out of the reader at this point, which is why the reader is closed only
        ' afterwards.
        Document.Close()
        FileStream.Close()
        Reader.Close()
    End Sub
#End Region

End Class
