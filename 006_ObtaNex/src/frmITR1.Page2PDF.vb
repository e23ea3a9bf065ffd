' Stamps the values entered on this form onto page 2 of an ITR1 PDF template and saves the result
' as a new one-page PDF in a Temp folder named after the computer. One method opens the template
' with PdfReader and creates a Document the size of template page 1. A PdfWriter sends that
' document to a FileStream, and the imported page 2 is drawn as its background. Every value is
' then written as text through one shared PdfContentByte, mostly one character per printed box at
' fixed coordinates. The values come from the form's text boxes, the first two rows of one sheet,
' and up to five and three rows of two other sheets. The calls have to run in order: Document.Open
' before any drawing, BeginText before the first ShowTextAligned, and EndText before the document,
' stream and reader are closed.
Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

#Region "ITR FORM"
#Region "Fill ITR1 Page 2 Form Using PDF"
    ''' <summary>
    ''' Takes no arguments and returns nothing. All input is read directly from the form's text
    ''' boxes, the masked date box and three sheets, and the only result is the file written to
    ''' strNewFile. Calling it again rebuilds that file from scratch with the values on the form at
    ''' that moment, so no state carries over between runs.
    ''' </summary>
    Private Sub PopulateITRPage2()
        ' Output goes under a folder named after this computer. It has to exist before the
        ' FileStream opens, because FileStream does not create missing folders.
        If IO.Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName) = False Then
            IO.Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName)
        End If
        ' strOldFile is the template that is read and strNewFile is the output that is written.
        ' Both are built from Application.StartupPath, so they depend on the folder the program
        ' runs from, not on the current directory.
        Dim strOldFile As String
        Dim strNewFile As String
        ' iCntr first serves as the character index within each field. Later it becomes the row
        ' index of the two sheet loops, where jCntr takes over as the character index.
        Dim iCntr As Integer
        Dim Bank_Ref As iTextSharp.text.pdf.PdfReader
        Dim Bank_Rect As iTextSharp.text.Rectangle
        Dim Bank_Doc As iTextSharp.text.Document
        Dim Bank_Fs As IO.FileStream
        Dim Bank_Wu As iTextSharp.text.pdf.PdfWriter
        Dim Bank_Font As iTextSharp.text.pdf.BaseFont
        Dim Sym_Font As iTextSharp.text.pdf.BaseFont
        Dim Bank_Cb As iTextSharp.text.pdf.PdfContentByte
        ' sFData holds the whole text of the field being drawn. Each block overwrites it before
        ' use, so no value leaks from one field into the next.
        Dim sFData As String
        Dim Bank_Page As iTextSharp.text.pdf.PdfImportedPage
        ' Every coordinate in this method is measured against this template's page 2 layout.
        ' Replacing the template file with a different layout means measuring every x and y again.
        strOldFile = Application.StartupPath & "\ITR" & "\ITR1_2015.pdf"
        ' The file name is fixed, so two exports on the same computer share one output path.
        ' Computers running from the same install folder each get their own subfolder, so their
        ' outputs are kept apart.
        strNewFile = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2015-2.pdf"
        ' The reader stays open until the very end, after the document is closed. The imported
        ' page is copied from it when the output is finished.
        Bank_Ref = New iTextSharp.text.pdf.PdfReader(strOldFile)
        ' The output page takes the size and rotation of template page 1, while page 2 is the one
        ' stamped onto it. Both pages need the same size for the coordinates below to fit.
        Bank_Rect = Bank_Ref.GetPageSizeWithRotation(1)
        ' Each field is placed at absolute coordinates on the direct content, so the document's
        ' default margins have no effect on where anything lands.
        Bank_Doc = New iTextSharp.text.Document(Bank_Rect)
        ' FileMode.Create replaces an existing file of the same name, so each run overwrites this
        ' computer's previous output.
        Bank_Fs = New IO.FileStream(strNewFile, IO.FileMode.Create, IO.FileAccess.Write)
        ' GetInstance ties the writer to both the document and the stream. It has to come before
        ' Document.Open, otherwise the opened page would have no writer to receive its content.
        Bank_Wu = iTextSharp.text.pdf.PdfWriter.GetInstance(Bank_Doc, Bank_Fs)
        ' Open starts the first page. DirectContent, GetImportedPage and all drawing happen only
        ' after this call, and nothing here calls NewPage, so the whole output stays on a single
        ' page.
        Bank_Doc.Open()
        ' Helvetica Bold in CP1252 is not embedded, so characters outside that code page cannot be
        ' shown with it.
        Bank_Font = iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.HELVETICA_BOLD, iTextSharp.text.pdf.BaseFont.CP1252, iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED)
        Sym_Font = iTextSharp.text.pdf.BaseFont.CreateFont(iTextSharp.text.pdf.BaseFont.SYMBOL, iTextSharp.text.pdf.BaseFont.CP1252, iTextSharp.text.pdf.BaseFont.NOT_EMBEDDED)
        ' This one content object is shared by every block below. Each block's font, size and
        ' character spacing stay in force until the next block changes them, which is why the
        ' blocks keep setting them again.
        Bank_Cb = Bank_Wu.DirectContent
        ' PdfReader numbers pages from 1, so 2 is the form's second page.
        Bank_Page = Bank_Wu.GetImportedPage(Bank_Ref, 2)
        ' The template is drawn first at the origin, so all text drawn afterwards lies on top of
        ' the printed form.
        Bank_Cb.AddTemplate(Bank_Page, 0, 0)
        ' From here on, every failing statement is skipped and the next one runs. A bad field,
        ' such as a missing cell, an unset img or an unparsable value, leaves its boxes blank
        ' instead of stopping the export, and EndText and the closes at the end still run. Errors
        ' raised above this point still reach the caller, for example a missing template or an
        ' output file that cannot be opened.
        On Error Resume Next
        ' Text is painted with the fill colour, so setting black here colours every letter and
        ' digit drawn below.
        Bank_Cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
        ' A font must be set on the content before any ShowTextAligned, or iTextSharp refuses to
        ' draw text. The size stays in force until the next SetFontAndSize.
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' A single text block is opened here and closed only by EndText near the end. Every
        ' ShowTextAligned call in the method runs inside it, including those inside the row loops
        ' and the If branches.
        Bank_Cb.BeginText()
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' ToUpper makes a lower-case entry print in capitals.
        sFData = txtPAN.Text.ToUpper
        ' Character spacing is reset to zero before each field, so whole strings such as names are
        ' drawn at their natural width. The boxed fields draw one character per call, and for them
        ' the spacing setting makes no visible difference.
        Bank_Cb.SetCharacterSpacing(0.0!)
        ' sVal holds the single character placed into one box per ShowTextAligned call.
        Dim sVal As String
        ' The PAN is placed left to right by position. Character 0 goes in the first box, and
        ' positions 10 and up match no case, so only the first 10 characters print.
        For iCntr = 0 To sFData.Length - 1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr
                Case 0
                    ' Alignment 3 is neither ALIGN_CENTER nor ALIGN_RIGHT, so ShowTextAligned
                    ' treats it as left-aligned and each character starts at the given x. Every
                    ' call in this method relies on that.
                    Bank_Cb.ShowTextAligned(3, sVal, 935, 2800, 0.0!)
                Case 1
                    ' The PAN boxes are not evenly spaced: gaps alternate between 60 and 50 units,
                    ' from 935 to 1455. That is why each box's x is listed rather than computed
                    ' from the index.
                    Bank_Cb.ShowTextAligned(3, sVal, 995, 2800, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 1055, 2800, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1105, 2800, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1165, 2800, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1215, 2800, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1275, 2800, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 1335, 2800, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 1395, 2800, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 1455, 2800, 0.0!)
            End Select
        Next
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' Amounts are printed exactly as typed, with no formatting or rounding. A comma, space or
        ' decimal point in the text takes a box of its own and pushes the digits to the left.
        sFData = txtTaxPayableOnTotalIncome.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        ' The loop walks from the last character to the first. Each character's box is worked out
        ' from its own position, so the order of drawing does not change where anything lands.
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            ' Right-aligns the amount in 10 boxes. Walking back from the last character, box index
            ' = position + 10 - length, so the last character always lands in box 9. For "4500",
            ' positions 3 down to 0 map to boxes 9 down to 6, and boxes 0 to 5 stay blank rather
            ' than zero-filled. An empty text draws nothing.
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 300, 2600, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 345, 2600, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 390, 2600, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 435, 2600, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 480, 2600, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 525, 2600, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 570, 2600, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 615, 2600, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 660, 2600, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 705, 2600, 0.0!)
                Case Else
                    ' This branch is reached only when the text is longer than ten characters.
                    ' Each leading character beyond the tenth selects a negative index and draws a
                    ' 0 at x 750 instead of itself. For example, an 11-character entry gives index
                    ' -1 for position 0.
                    Bank_Cb.ShowTextAligned(3, "0", 750, 2600, 0.0!)
            End Select
        Next

        ' There is no SetFontAndSize before this field, so it relies on the size 30 that was set
        ' for the previous block still being in force.
        sFData = txtRebate87A.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            ' The rebate row has only 4 boxes, so the offset is 4. For example, "250" lands in
            ' boxes 1 to 3.
            Select Case iCntr + 4 - sFData.Length
                Case 0
                    ' The rebate boxes start at 895 and are 45 apart, the same x values as the
                    ' first four boxes of the middle column on the rows below.
                    Bank_Cb.ShowTextAligned(3, sVal, 895, 2600, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 940, 2600, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 985, 2600, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1030, 2600, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 1030, 2600, 0.0!)
            End Select
        Next

        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the last column of the first row. As in every 10-box row, an empty text draws
        ' nothing, so a zero amount shows only if 0 is typed.
        sFData = txtTaxAfterRebate.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            ' Same 10-box right alignment as the first amount, shifted to start at 1510. A 6-digit
            ' value fills boxes 4 to 9, at x 1690 to 1915.
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 1510, 2600, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 1555, 2600, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 1600, 2600, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1645, 2600, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1690, 2600, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1735, 2600, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1780, 2600, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 1825, 2600, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 1870, 2600, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 1915, 2600, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 1915, 2600, 0.0!)
            End Select
        Next

        ' The tax grid repeats in three columns starting at x 300, 895 and 1510, with 45 units per
        ' box. Rows sit at y 2600, 2470, 2340, 2205, 2075 and 1945. Between blocks only the column
        ' start and the row y change.
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the first column of the second row. It uses the same x values as the first row's
        ' first column, 130 units lower at y 2470.
        sFData = txtSurcharge.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 300, 2470, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 345, 2470, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 390, 2470, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 435, 2470, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 480, 2470, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 525, 2470, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 570, 2470, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 615, 2470, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 660, 2470, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 705, 2470, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 750, 2470, 0.0!)
            End Select
        Next
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the middle column of the second row: 10 boxes from 895 to 1300, 45 apart.
        sFData = txtCess.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 895, 2470, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 940, 2470, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 985, 2470, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1030, 2470, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1075, 2470, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1120, 2470, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1165, 2470, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 1210, 2470, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 1255, 2470, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 1300, 2470, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 1300, 2470, 0.0!)
            End Select
        Next

        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the last column of the second row, at the same x values as the tax-after-rebate
        ' field directly above it.
        sFData = txtTotalTaxSCCess.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 1510, 2470, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 1555, 2470, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 1600, 2470, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1645, 2470, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1690, 2470, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1735, 2470, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1780, 2470, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 1825, 2470, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 1870, 2470, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 1915, 2470, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 1915, 2470, 0.0!)
            End Select
        Next
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the third row, at y 2340, with the first column's x values from 300 to 705.
        sFData = txtRelief.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 300, 2340, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 345, 2340, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 390, 2340, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 435, 2340, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 480, 2340, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 525, 2340, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 570, 2340, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 615, 2340, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 660, 2340, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 705, 2340, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 750, 2340, 0.0!)
            End Select
        Next

        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the middle column of the third row, with the same x values as the cess field
        ' above.
        sFData = txtTaxAfterRelief.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 895, 2340, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 940, 2340, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 985, 2340, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1030, 2340, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1075, 2340, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1120, 2340, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1165, 2340, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 1210, 2340, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 1255, 2340, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 1300, 2340, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 1300, 2340, 0.0!)
            End Select
        Next
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the last column of the third row. A 3-digit value lands in boxes 7 to 9, at x
        ' 1825, 1870 and 1915.
        sFData = txt234A.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 1510, 2340, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 1555, 2340, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 1600, 2340, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1645, 2340, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1690, 2340, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1735, 2340, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1780, 2340, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 1825, 2340, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 1870, 2340, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 1915, 2340, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 1915, 2340, 0.0!)
            End Select
        Next
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the fourth row, at y 2205, which is 135 units below the third rather than the
        ' 130 between the upper rows.
        sFData = txt234B.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 300, 2205, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 345, 2205, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 390, 2205, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 435, 2205, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 480, 2205, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 525, 2205, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 570, 2205, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 615, 2205, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 660, 2205, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 705, 2205, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 750, 2205, 0.0!)
            End Select
        Next
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the middle column of the fourth row, with the same x values and right alignment
        ' as the middle columns above.
        sFData = txt234C.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 895, 2205, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 940, 2205, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 985, 2205, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1030, 2205, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1075, 2205, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1120, 2205, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1165, 2205, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 1210, 2205, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 1255, 2205, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 1300, 2205, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 1300, 2205, 0.0!)
            End Select
        Next

        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the last column of the fourth row. A 7-digit total fills boxes 3 to 9, starting
        ' at x 1645.
        sFData = txtTotalTaxAndInterest.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 1510, 2205, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 1555, 2205, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 1600, 2205, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1645, 2205, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1690, 2205, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1735, 2205, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1780, 2205, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 1825, 2205, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 1870, 2205, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 1915, 2205, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 1915, 2205, 0.0!)
            End Select
        Next
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the fifth row, at y 2075, which is 130 units below the fourth row.
        sFData = txtTotalAdvTax.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 300, 2075, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 345, 2075, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 390, 2075, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 435, 2075, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 480, 2075, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 525, 2075, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 570, 2075, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 615, 2075, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 660, 2075, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 705, 2075, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 750, 2075, 0.0!)
            End Select
        Next

        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the middle column of the fifth row, with 10 boxes from 895 to 1300.
        sFData = txtTotalSATax.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 895, 2075, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 940, 2075, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 985, 2075, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1030, 2075, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1075, 2075, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1120, 2075, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1165, 2075, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 1210, 2075, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 1255, 2075, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 1300, 2075, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 1300, 2075, 0.0!)
            End Select
        Next

        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the last column of the fifth row, with boxes from 1510 to 1915.
        sFData = txtTotalTDSClaimed.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 1510, 2075, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 1555, 2075, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 1600, 2075, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1645, 2075, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1690, 2075, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1735, 2075, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1780, 2075, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 1825, 2075, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 1870, 2075, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 1915, 2075, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 1915, 2075, 0.0!)
            End Select
        Next
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the sixth and last row of the grid, at y 1945, with the first column back at
        ' 300.
        sFData = txtTotalTaxesPaid.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 300, 1945, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 345, 1945, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 390, 1945, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 435, 1945, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 480, 1945, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 525, 1945, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 570, 1945, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 615, 1945, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 660, 1945, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 705, 1945, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 750, 1945, 0.0!)
            End Select
        Next
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        sFData = txtTotalPayable.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    ' This row's middle column starts at 925, 30 units right of the middle columns
                    ' above.
                    Bank_Cb.ShowTextAligned(3, sVal, 925, 1945, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 970, 1945, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 1015, 1945, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1060, 1945, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1105, 1945, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1150, 1945, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1195, 1945, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 1240, 1945, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 1285, 1945, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 1330, 1945, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 1330, 1945, 0.0!)
            End Select
        Next
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' The last column of the sixth row returns to the usual 1510 start, unlike the shifted
        ' middle column just before it.
        sFData = txtRefund.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 1510, 1945, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 1555, 1945, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 1600, 1945, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1645, 1945, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1690, 1945, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1735, 1945, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1780, 1945, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 1825, 1945, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 1870, 1945, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 1915, 1945, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 1915, 1945, 0.0!)
            End Select
        Next

        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' Exempt income sits alone on a row at y 1835, in 7 boxes 45 apart from 855 to 1125.
        sFData = txtExemptIncome.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            ' Exempt income has 7 boxes, so a 5-digit value fills boxes 2 to 6.
            Select Case iCntr + 7 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 855, 1835, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 900, 1835, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 945, 1835, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 990, 1835, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1035, 1835, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1080, 1835, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1125, 1835, 0.0!)
                Case Else
                    Bank_Cb.ShowTextAligned(3, "0", 1125, 1835, 0.0!)
            End Select
        Next

        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' The count is printed exactly as typed, with no check that it is a number. An empty box
        ' prints nothing.
        sFData = txtNoOfBankAccount.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        ' The account count is drawn as one string at a single position, not split into boxes.
        Bank_Cb.ShowTextAligned(3, sFData, 1600, 1680, 0.0!)

        'BA_1
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' Cells takes the row first and then the column, so row 0 is the first entry of the sheet.
        ' UCase turns lower-case letters into capitals before they are placed in boxes 40 apart,
        ' from 158 to 558.
        sFData = UCase(sprBA_Sheet1.Cells(0, 1).Text)
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            ' The IFSC row has 11 boxes, right-aligned with offset 11. There is no Case Else, so a
            ' longer code keeps only its last 11 characters.
            Select Case iCntr + 11 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 158, 1480, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 198, 1480, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 238, 1480, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 278, 1480, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 318, 1480, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 358, 1480, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 398, 1480, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 438, 1480, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 478, 1480, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 518, 1480, 0.0!)
                Case 10
                    Bank_Cb.ShowTextAligned(3, sVal, 558, 1480, 0.0!)
            End Select
        Next
        ' The name column uses size 15, half that of the boxed fields. With the split below, at
        ' most 26 characters go on the upper line.
        Bank_Cb.SetFontAndSize(Bank_Font, 15)
        Bank_Cb.SetCharacterSpacing(0.0!)
        ' Names over 26 characters are split across two lines at font 15. The first 26 characters
        ' go on the upper line at 1505, and the rest, from position 27 (1-based Mid), go on the
        ' lower line at 1475, the same baseline as the row's other fields. A 30-character name
        ' gives 26 + 4. The second line is not wrapped again.
        If Len(sprBA_Sheet1.Cells(0, 2).Text) > 26 Then
            ' Strings.Left is written out in full because, inside a Form, a bare Left would refer
            ' to the form's own Left position property rather than the string function.
            sFData = Strings.Left(UCase(sprBA_Sheet1.Cells(0, 2).Text), 26)
            Bank_Cb.ShowTextAligned(3, sFData, 630, 1505, 0.0!)
            ' Mid with a start of 27 and no length returns everything from the 27th character to
            ' the end. A 40-character name puts 14 characters on the lower line.
            sFData = Mid(UCase(sprBA_Sheet1.Cells(0, 2).Text), 27)
            Bank_Cb.ShowTextAligned(3, sFData, 630, 1475, 0.0!)
        Else
            sFData = UCase(sprBA_Sheet1.Cells(0, 2).Text)
            Bank_Cb.ShowTextAligned(3, sFData, 630, 1505, 0.0!)
        End If


        Bank_Cb.SetFontAndSize(Bank_Font, 25)
        Bank_Cb.SetCharacterSpacing(0.0!)
        sFData = sprBA_Sheet1.Cells(0, 4).Text 'No UCase here: the account number is written as it was entered
        ' Drawn whole at font 25 from a fixed x, not boxed. A long number runs to the right
        ' without wrapping.
        Bank_Cb.ShowTextAligned(3, sFData, 950, 1480, 0.0!)

        Bank_Cb.SetFontAndSize(Bank_Font, 25)
        Bank_Cb.SetCharacterSpacing(0.0!)
        ' Column 6 is upper-cased and drawn whole at size 25 from x 1330, on the same 1480
        ' baseline as the boxed code and the account number.
        sFData = UCase(sprBA_Sheet1.Cells(0, 6).Text)
        Bank_Cb.ShowTextAligned(3, sFData, 1330, 1480, 0.0!)

        ' The cell's Value is compared with True, so only a checked cell places the image. Blank
        ' or unchecked cells skip it.
        If sprBA_Sheet1.Cells(0, 7).Value = True Then

            Bank_Cb.SetFontAndSize(Bank_Font, 60)
            ' SetAbsolutePosition is measured in page units from the lower-left corner, the same
            ' space as the text coordinates. The image is placed regardless of the current font or
            ' text position.
            img.SetAbsolutePosition(1730, 1475)
            ' AddImage uses whatever position img holds when it is called. That is why
            ' SetAbsolutePosition comes immediately before each add.
            Bank_Cb.AddImage(img)

        End If

        'BA_2
        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        ' This is the second account row. The x values match the first row, and the boxed code and
        ' number columns sit at y 1405, 75 units below 1480.
        sFData = UCase(sprBA_Sheet1.Cells(1, 1).Text)
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            Select Case iCntr + 11 - sFData.Length
                Case 0
                    Bank_Cb.ShowTextAligned(3, sVal, 158, 1405, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 198, 1405, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 238, 1405, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 278, 1405, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 318, 1405, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 358, 1405, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 398, 1405, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 438, 1405, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 478, 1405, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 518, 1405, 0.0!)
                Case 10
                    Bank_Cb.ShowTextAligned(3, sVal, 558, 1405, 0.0!)
            End Select
        Next

        Bank_Cb.SetFontAndSize(Bank_Font, 15)
        Bank_Cb.SetCharacterSpacing(0.0!)
        ' Same 26-character split as the first account, with every y in this row 75 units lower.
        If Len(UCase(sprBA_Sheet1.Cells(1, 2).Text)) > 26 Then
            sFData = Strings.Left(UCase(sprBA_Sheet1.Cells(1, 2).Text), 26)
            Bank_Cb.ShowTextAligned(3, sFData, 630, 1430, 0.0!)
            sFData = Mid(UCase(sprBA_Sheet1.Cells(1, 2).Text), 27)
            Bank_Cb.ShowTextAligned(3, sFData, 630, 1400, 0.0!)
        Else
            sFData = UCase(sprBA_Sheet1.Cells(1, 2).Text)
            Bank_Cb.ShowTextAligned(3, sFData, 630, 1430, 0.0!)
        End If


        Bank_Cb.SetFontAndSize(Bank_Font, 25)
        Bank_Cb.SetCharacterSpacing(0.0!)
        ' Column 4 of the second row is printed as entered, without UCase, like the first
        ' account's number.
        sFData = sprBA_Sheet1.Cells(1, 4).Text
        Bank_Cb.ShowTextAligned(3, sFData, 950, 1405, 0.0!)

        Bank_Cb.SetFontAndSize(Bank_Font, 25)
        Bank_Cb.SetCharacterSpacing(0.0!)
        ' Column 6 of the second row is upper-cased and drawn at x 1330, the same as in the first
        ' row.
        sFData = UCase(sprBA_Sheet1.Cells(1, 6).Text)
        Bank_Cb.ShowTextAligned(3, sFData, 1330, 1405, 0.0!)

        ' Same check as the first account, placed 75 units lower.
        If sprBA_Sheet1.Cells(1, 7).Value = True Then
            Bank_Cb.SetFontAndSize(Bank_Font, 60)
            ' The same img object serves both accounts. Its position is set again here, so this
            ' placement does not reuse the 1475 position from the first account.
            img.SetAbsolutePosition(1730, 1400)
            Bank_Cb.AddImage(img)

        End If


        'VERIFICATION
        Bank_Cb.SetFontAndSize(Bank_Font, 25)
        ' Verification and preparer names are drawn whole at font 25 from a fixed x, with no
        ' wrapping or truncation.
        sFData = txtVerName.Text.ToUpper
        Bank_Cb.SetCharacterSpacing(0.0!)
        ' The verification name and the next field share the y 1250 line at x 120 and 850. Each is
        ' upper-cased with ToUpper, so mixed-case entries print in capitals.
        Bank_Cb.ShowTextAligned(3, sFData, 120, 1250, 0.0!)


        sFData = txtSonDaughter.Text.ToUpper
        Bank_Cb.SetCharacterSpacing(0.0!)
        Bank_Cb.ShowTextAligned(3, sFData, 850, 1250, 0.0!)

        sFData = txtPlace.Text.ToUpper
        Bank_Cb.SetCharacterSpacing(0.0!)
        ' Place is drawn on the y 1120 line, the same baseline as the date boxes that start at x
        ' 648.
        Bank_Cb.ShowTextAligned(3, sFData, 170, 1120, 0.0!)


        ' Text that IsDate rejects leaves all eight date boxes empty rather than printing part of
        ' it.
        If IsDate(mskDate.Text) = True Then
            ' IsDate and CDate both read the text using the current culture's date order. The same
            ' text can therefore give a different day and month on a computer with other regional
            ' settings.
            Bank_Cb.SetFontAndSize(Bank_Font, 30)
            ' "ddMMyyyy" always gives 8 digits: day in boxes 0 and 1, month in 2 and 3, year in 4
            ' to 7. Boxes are picked by position, so drawing from the end changes nothing.
            sFData = CDate(mskDate.Text).ToString("ddMMyyyy")
            Bank_Cb.SetCharacterSpacing(0.0!)
            ' Day digits go in boxes at x 648 and 708, month digits at 767 and 824, and year
            ' digits from 882 to 1056. The gaps vary between 54 and 60 units.
            For iCntr = sFData.Length - 1 To 0 Step -1
                sVal = sFData.Substring(iCntr, 1)
                Select Case iCntr
                    Case 0
                        Bank_Cb.ShowTextAligned(3, sVal, 648, 1120, 0.0!)
                    Case 1
                        Bank_Cb.ShowTextAligned(3, sVal, 708, 1120, 0.0!)
                    Case 2
                        Bank_Cb.ShowTextAligned(3, sVal, 767, 1120, 0.0!)
                    Case 3
                        Bank_Cb.ShowTextAligned(3, sVal, 824, 1120, 0.0!)
                    Case 4
                        Bank_Cb.ShowTextAligned(3, sVal, 882, 1120, 0.0!)
                    Case 5
                        Bank_Cb.ShowTextAligned(3, sVal, 942, 1120, 0.0!)
                    Case 6
                        Bank_Cb.ShowTextAligned(3, sVal, 996, 1120, 0.0!)
                    Case 7
                        Bank_Cb.ShowTextAligned(3, sVal, 1056, 1120, 0.0!)
                End Select
            Next
        End If
        'TRP
        Bank_Cb.SetFontAndSize(Bank_Font, 25)
        sFData = txtTRPName.Text.ToUpper
        Bank_Cb.SetCharacterSpacing(0.0!)
        ' The preparer name is drawn whole at size 25, starting at x 70 on the y 960 line shared
        ' with the PIN and amount boxes.
        Bank_Cb.ShowTextAligned(3, sFData, 70, 960, 0.0!)

        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        sFData = txtTRPPin.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            ' The PIN is right-aligned in 10 boxes with no Case Else, so a longer entry keeps only
            ' its last 10 characters.
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    ' The PIN box gaps vary between 37 and 45 units, from 513 to 890, so the
                    ' positions are listed one by one.
                    Bank_Cb.ShowTextAligned(3, sVal, 513, 960, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 555, 960, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 600, 960, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 643, 960, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 685, 960, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 722, 960, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 762, 960, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 800, 960, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 845, 960, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 890, 960, 0.0!)
            End Select
        Next

        Bank_Cb.SetFontAndSize(Bank_Font, 30)
        sFData = txtTRPAmtPaid.Text
        Bank_Cb.SetCharacterSpacing(0.0!)
        For iCntr = sFData.Length - 1 To 0 Step -1
            sVal = sFData.Substring(iCntr, 1)
            ' Right-aligned in 10 boxes spaced 40 apart. There is no Case Else, so only the last
            ' 10 characters of a longer entry print.
            Select Case iCntr + 10 - sFData.Length
                Case 0
                    ' The amount boxes start at 1050 and end at 1410. A 4-digit amount fills boxes
                    ' 6 to 9, at x 1290 to 1410.
                    Bank_Cb.ShowTextAligned(3, sVal, 1050, 960, 0.0!)
                Case 1
                    Bank_Cb.ShowTextAligned(3, sVal, 1090, 960, 0.0!)
                Case 2
                    Bank_Cb.ShowTextAligned(3, sVal, 1130, 960, 0.0!)
                Case 3
                    Bank_Cb.ShowTextAligned(3, sVal, 1170, 960, 0.0!)
                Case 4
                    Bank_Cb.ShowTextAligned(3, sVal, 1210, 960, 0.0!)
                Case 5
                    Bank_Cb.ShowTextAligned(3, sVal, 1250, 960, 0.0!)
                Case 6
                    Bank_Cb.ShowTextAligned(3, sVal, 1290, 960, 0.0!)
                Case 7
                    Bank_Cb.ShowTextAligned(3, sVal, 1330, 960, 0.0!)
                Case 8
                    Bank_Cb.ShowTextAligned(3, sVal, 1370, 960, 0.0!)
                Case 9
                    Bank_Cb.ShowTextAligned(3, sVal, 1410, 960, 0.0!)
            End Select
        Next
        'ITR 4
        Dim dblY As Double
        Dim jCntr As Integer
        dblY = 880
        ' Only sheet rows 0 to 4 print, because this page has boxes for five rows. dblY drops 75
        ' before each row, giving baselines 805, 730, 655, 580 and 505.
        For iCntr = 0 To sprIT_Sheet1.NonEmptyRowCount - 1
            ' Exit For stops the loop after the fifth row even when the sheet reports more rows.
            ' Rows past the fifth are not printed anywhere on this page.
            If iCntr > 4 Then Exit For
            dblY = dblY - 75
            Bank_Cb.SetFontAndSize(Bank_Font, 30)
            ' Column 2 is drawn as entered, without upper-casing, right-aligned in the seven boxes
            ' below. A 5-character value fills boxes 2 to 6.
            sFData = sprIT_Sheet1.Cells(iCntr, 2).Text
            Bank_Cb.SetCharacterSpacing(0.0!)
            For jCntr = sFData.Length - 1 To 0 Step -1
                sVal = sFData.Substring(jCntr, 1)
                ' Right-aligned in 7 boxes spaced about 60 apart, wider than the amount boxes.
                Select Case jCntr + 7 - sFData.Length
                    Case 0
                        Bank_Cb.ShowTextAligned(3, sVal, 180, dblY, 0.0!)
                    Case 1
                        Bank_Cb.ShowTextAligned(3, sVal, 240, dblY, 0.0!)
                    Case 2
                        Bank_Cb.ShowTextAligned(3, sVal, 297, dblY, 0.0!)
                    Case 3
                        Bank_Cb.ShowTextAligned(3, sVal, 357, dblY, 0.0!)
                    Case 4
                        Bank_Cb.ShowTextAligned(3, sVal, 414, dblY, 0.0!)
                    Case 5
                        Bank_Cb.ShowTextAligned(3, sVal, 475, dblY, 0.0!)
                    Case 6
                        ' The last box sits 43 units after the previous one, while the others are
                        ' about 57 to 61 apart, so the positions are not computed.
                        Bank_Cb.ShowTextAligned(3, sVal, 518, dblY, 0.0!)
                End Select
            Next

            ' Checking IsDate before CDate means a blank or unreadable cell skips the date boxes
            ' entirely instead of raising an error partway through.
            If IsDate(sprIT_Sheet1.Cells(iCntr, 3).Text) = True Then
                Bank_Cb.SetFontAndSize(Bank_Font, 30)
                ' Same 8-digit day, month, year layout as the verification date. A row without a
                ' valid date leaves its date boxes empty.
                sFData = CDate(sprIT_Sheet1.Cells(iCntr, 3).Text).ToString("ddMMyyyy")
                Bank_Cb.SetCharacterSpacing(0.0!)
                For jCntr = sFData.Length - 1 To 0 Step -1
                    sVal = sFData.Substring(jCntr, 1)
                    Select Case jCntr
                        Case 0
                            Bank_Cb.ShowTextAligned(3, sVal, 665, dblY, 0.0!)
                        Case 1
                            Bank_Cb.ShowTextAligned(3, sVal, 720, dblY, 0.0!)
                        Case 2
                            Bank_Cb.ShowTextAligned(3, sVal, 775, dblY, 0.0!)
                        Case 3
                            Bank_Cb.ShowTextAligned(3, sVal, 830, dblY, 0.0!)
                        Case 4
                            Bank_Cb.ShowTextAligned(3, sVal, 885, dblY, 0.0!)
                        Case 5
                            Bank_Cb.ShowTextAligned(3, sVal, 940, dblY, 0.0!)
                        Case 6
                            Bank_Cb.ShowTextAligned(3, sVal, 995, dblY, 0.0!)
                        Case 7
                            Bank_Cb.ShowTextAligned(3, sVal, 1054, dblY, 0.0!)
                    End Select
                Next
            End If

            Bank_Cb.SetFontAndSize(Bank_Font, 30)
            ' Column 4 is drawn as entered, with boxes 55 apart from 1230 to 1450. A 2-character
            ' value lands at x 1395 and 1450.
            sFData = sprIT_Sheet1.Cells(iCntr, 4).Text
            Bank_Cb.SetCharacterSpacing(0.0!)
            For jCntr = sFData.Length - 1 To 0 Step -1
                sVal = sFData.Substring(jCntr, 1)
                ' Right-aligned in 5 boxes, so a longer value keeps only its last five characters.
                Select Case jCntr + 5 - sFData.Length
                    Case 0
                        Bank_Cb.ShowTextAligned(3, sVal, 1230, dblY, 0.0!)
                    Case 1
                        Bank_Cb.ShowTextAligned(3, sVal, 1285, dblY, 0.0!)
                    Case 2
                        Bank_Cb.ShowTextAligned(3, sVal, 1340, dblY, 0.0!)
                    Case 3
                        Bank_Cb.ShowTextAligned(3, sVal, 1395, dblY, 0.0!)
                    Case 4
                        Bank_Cb.ShowTextAligned(3, sVal, 1450, dblY, 0.0!)
                End Select
            Next
            Bank_Cb.SetFontAndSize(Bank_Font, 30)
            ' Val turns the cell value into a Double, rounded to whole rupees, and assigning it to a
            ' String prints it back as plain digits. A zero amount prints a single 0 in the
            ' rightmost box, and no decimal separator takes a box.
            sFData = Math.Round(Val(sprIT_Sheet1.Cells(iCntr, 5).Value), MidpointRounding.AwayFromZero)
            Bank_Cb.SetCharacterSpacing(0.0!)
            ' For example, a cell value of 12345.5 rounds away from zero to 12346 and prints as
            ' the five digits 1, 2, 3, 4 and 6 in boxes 3 to 7. A cell that Val cannot read as a
            ' number gives 0.
            For jCntr = sFData.Length - 1 To 0 Step -1
                sVal = sFData.Substring(jCntr, 1)
                ' Right-aligned in 8 boxes, so 125000 fills boxes 2 to 7 and leaves 0 and 1 blank.
                Select Case jCntr + 8 - sFData.Length
                    Case 0
                        Bank_Cb.ShowTextAligned(3, sVal, 1582, dblY, 0.0!)
                    Case 1
                        Bank_Cb.ShowTextAligned(3, sVal, 1630, dblY, 0.0!)
                    Case 2
                        Bank_Cb.ShowTextAligned(3, sVal, 1675, dblY, 0.0!)
                    Case 3
                        Bank_Cb.ShowTextAligned(3, sVal, 1723, dblY, 0.0!)
                    Case 4
                        Bank_Cb.ShowTextAligned(3, sVal, 1767, dblY, 0.0!)
                    Case 5
                        Bank_Cb.ShowTextAligned(3, sVal, 1815, dblY, 0.0!)
                    Case 6
                        Bank_Cb.ShowTextAligned(3, sVal, 1859, dblY, 0.0!)
                    Case 7
                        Bank_Cb.ShowTextAligned(3, sVal, 1907, dblY, 0.0!)
                    Case Else
                        Bank_Cb.ShowTextAligned(3, "0", 1907, dblY, 0.0!)
                End Select
            Next
        Next

        'TDS 4
        dblY = 375
        ' At most three TDS rows print. dblY starts at 375 and drops 73.5 per row, giving
        ' baselines 301.5, 228 and 154.5.
        For iCntr = 0 To sprTDS1_Sheet1.NonEmptyRowCount - 1
            ' As in the table above, Exit For ends the loop after the third row, so later sheet
            ' rows are not printed.
            If iCntr > 2 Then Exit For
            dblY = dblY - 73.5
            Bank_Cb.SetFontAndSize(Bank_Font, 30)
            ' Column 1 is upper-cased and placed box by box from x 170. The boxes are about 40
            ' apart, except for a wider 48-unit gap before the last box at 540.
            sFData = sprTDS1_Sheet1.Cells(iCntr, 1).Text.ToUpper
            Bank_Cb.SetCharacterSpacing(0.0!)
            For jCntr = sFData.Length - 1 To 0 Step -1
                sVal = sFData.Substring(jCntr, 1)
                ' Left-aligned by position like the PAN, so characters past the tenth are dropped.
                Select Case jCntr
                    Case 0
                        Bank_Cb.ShowTextAligned(3, sVal, 170, dblY, 0.0!)
                    Case 1
                        Bank_Cb.ShowTextAligned(3, sVal, 210, dblY, 0.0!)
                    Case 2
                        Bank_Cb.ShowTextAligned(3, sVal, 250, dblY, 0.0!)
                    Case 3
                        Bank_Cb.ShowTextAligned(3, sVal, 290, dblY, 0.0!)
                    Case 4
                        Bank_Cb.ShowTextAligned(3, sVal, 332, dblY, 0.0!)
                    Case 5
                        Bank_Cb.ShowTextAligned(3, sVal, 372, dblY, 0.0!)
                    Case 6
                        Bank_Cb.ShowTextAligned(3, sVal, 412, dblY, 0.0!)
                    Case 7
                        Bank_Cb.ShowTextAligned(3, sVal, 452, dblY, 0.0!)
                    Case 8
                        Bank_Cb.ShowTextAligned(3, sVal, 492, dblY, 0.0!)
                    Case 9
                        Bank_Cb.ShowTextAligned(3, sVal, 540, dblY, 0.0!)
                End Select
            Next
            ' Deductor names over 35 characters are split across two lines at font 18. The first
            ' 35 characters go at dblY + 20, and the rest, from position 36 (1-based Mid), go at
            ' dblY - 5. A shorter name uses only the upper line.
            If Len(sprTDS1_Sheet1.Cells(iCntr, 2).Text) > 35 Then
                ' Both branches use size 18, smaller than the 30 of the boxed fields, so a
                ' deductor name fits above and below the row baseline.
                Bank_Cb.SetFontAndSize(Bank_Font, 18)
                sFData = UCase(Strings.Left(sprTDS1_Sheet1.Cells(iCntr, 2).Text.ToUpper, 35))
                Bank_Cb.ShowTextAligned(3, sFData, 630, dblY + 20, 0.0!)
                ' Mid from position 36 returns the remainder of the upper-cased name. A
                ' 50-character name puts 15 characters on the lower line at dblY - 5.
                sFData = Mid(sprTDS1_Sheet1.Cells(iCntr, 2).Text.ToUpper, 36)
                Bank_Cb.ShowTextAligned(3, sFData, 630, dblY - 5, 0.0!)
            Else
                Bank_Cb.SetFontAndSize(Bank_Font, 18)
                sFData = sprTDS1_Sheet1.Cells(iCntr, 2).Text.ToUpper
                Bank_Cb.ShowTextAligned(3, sFData, 630, dblY + 20, 0.0!)
            End If

            ' The size goes back to 30 here because the name above switched to 18. Each field sets
            ' its own size, so blocks can be moved without inheriting a wrong size.
            Bank_Cb.SetFontAndSize(Bank_Font, 30)
            ' Column 3 is rounded to whole units the same way as the amount column of the table
            ' above, then right-aligned in 8 boxes from 1175 to 1489.
            sFData = Math.Round(Val(sprTDS1_Sheet1.Cells(iCntr, 3).Value), MidpointRounding.AwayFromZero)
            Bank_Cb.SetCharacterSpacing(0.0!)
            For jCntr = sFData.Length - 1 To 0 Step -1
                sVal = sFData.Substring(jCntr, 1)
                Select Case jCntr + 8 - sFData.Length
                    Case 0
                        Bank_Cb.ShowTextAligned(3, sVal, 1175, dblY, 0.0!)
                    Case 1
                        Bank_Cb.ShowTextAligned(3, sVal, 1217, dblY, 0.0!)
                    Case 2
                        Bank_Cb.ShowTextAligned(3, sVal, 1263, dblY, 0.0!)
                    Case 3
                        Bank_Cb.ShowTextAligned(3, sVal, 1305, dblY, 0.0!)
                    Case 4
                        Bank_Cb.ShowTextAligned(3, sVal, 1351, dblY, 0.0!)
                    Case 5
                        Bank_Cb.ShowTextAligned(3, sVal, 1393, dblY, 0.0!)
                    Case 6
                        Bank_Cb.ShowTextAligned(3, sVal, 1447, dblY, 0.0!)
                    Case 7
                        Bank_Cb.ShowTextAligned(3, sVal, 1489, dblY, 0.0!)
                    Case Else
                        Bank_Cb.ShowTextAligned(3, "0", 1489, dblY, 0.0!)
                End Select
            Next

            Bank_Cb.SetFontAndSize(Bank_Font, 30)
            ' Column 4 uses the same eight x positions, 1582 to 1907, as the last column of the
            ' table above, so the amounts of both tables line up vertically.
            sFData = Math.Round(Val(sprTDS1_Sheet1.Cells(iCntr, 4).Value), MidpointRounding.AwayFromZero)
            Bank_Cb.SetCharacterSpacing(0.0!)
            For jCntr = sFData.Length - 1 To 0 Step -1
                sVal = sFData.Substring(jCntr, 1)
                Select Case jCntr + 8 - sFData.Length
                    Case 0
                        Bank_Cb.ShowTextAligned(3, sVal, 1582, dblY, 0.0!)
                    Case 1
                        Bank_Cb.ShowTextAligned(3, sVal, 1630, dblY, 0.0!)
                    Case 2
                        Bank_Cb.ShowTextAligned(3, sVal, 1675, dblY, 0.0!)
                    Case 3
                        Bank_Cb.ShowTextAligned(3, sVal, 1723, dblY, 0.0!)
                    Case 4
                        Bank_Cb.ShowTextAligned(3, sVal, 1767, dblY, 0.0!)
                    Case 5
                        Bank_Cb.ShowTextAligned(3, sVal, 1815, dblY, 0.0!)
                    Case 6
                        Bank_Cb.ShowTextAligned(3, sVal, 1859, dblY, 0.0!)
                    Case 7
                        Bank_Cb.ShowTextAligned(3, sVal, 1907, dblY, 0.0!)
                    Case Else
                        Bank_Cb.ShowTextAligned(3, "0", 1907, dblY, 0.0!)
                End Select
            Next
        Next

        ' EndText must close the block opened by BeginText before the document closes, because
        ' iTextSharp checks that text operators are balanced. Closing the document writes the
        ' finished PDF to the stream.
        Bank_Cb.EndText()
        Bank_Doc.Close()
        ' The stream is closed only after the document, because closing the document is the step
        ' that writes the final PDF bytes into it.
        Bank_Fs.Close()
        ' The reader is closed last, after the document has copied the imported page from it. On
        ' Error Resume Next is still in force, so a failure in any of these closes is also skipped
        ' and the caller receives no error.
        Bank_Ref.Close()
    End Sub
#End Region

#End Region
End Class
