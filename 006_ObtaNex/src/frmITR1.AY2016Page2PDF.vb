' Produces a filled copy of page two of a return-form PDF template by drawing that page as a
' background and stamping the form's values at fixed page coordinates. Values come from the form's
' text boxes, a masked date box and the first two rows of the bank-account grid sprBA_Sheet1. One
' PdfContentByte carries all drawing, and its text block is closed around each wrapped-column and
' image step, then reopened. The result is written to a temp folder named after the computer,
' replacing any earlier file there.
Imports iTextSharp.text.pdf
Imports System.IO
Imports iTextSharp.text

Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads ITR\ITR1_2016.pdf under the startup path and writes Temp\&lt;computer
    ''' name&gt;\ITR1_2016-2.pdf, so each machine gets its own output file.
    ''' </summary>
    Private Sub PopulateITRAY2016Page2()
        If Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName) = False Then
            Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName)
        End If
        Dim SourceFile As String = Application.StartupPath & "\ITR\ITR1_2016.pdf"
        Dim DestinationFile As String = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2016-2.pdf"
        Dim reader As New iTextSharp.text.pdf.PdfReader(SourceFile)
        Dim size As iTextSharp.text.Rectangle
        ' The new document takes its size from page 1 of the template, while page 2 is the one
        ' drawn below, so this relies on both pages having the same size.
        size = reader.GetPageSizeWithRotation(1)
        Dim document As New iTextSharp.text.Document(size)
        Dim fs As New FileStream(DestinationFile, FileMode.Create, FileAccess.Write)
        Dim writer As iTextSharp.text.pdf.PdfWriter
        writer = iTextSharp.text.pdf.PdfWriter.GetInstance(document, fs)
        document.Open()
        Dim bf As iTextSharp.text.pdf.BaseFont
        bf = iTextSharp.text.pdf.BaseFont.CreateFont("Helvetica-Bold", "Cp1252", False)

        Dim spr As iTextSharp.text.pdf.BaseFont
        spr = iTextSharp.text.pdf.BaseFont.CreateFont("Symbol", "Cp1252", False)

        Dim fillpages As iTextSharp.text.pdf.PdfContentByte = writer.DirectContent
        Dim sval As String
        Dim page1 As iTextSharp.text.pdf.PdfImportedPage
        ' Page numbers in PdfReader start at 1, so 2 is the second page; drawn at 0,0 it fills the
        ' page and every later value prints on top of it.
        page1 = writer.GetImportedPage(reader, 2)
        fillpages.AddTemplate(page1, 0, 0)
        ' From here on a failing statement is skipped and the next one runs, so a bad field leaves
        ' its spot blank instead of stopping the PDF; the reader and file setup above still throw.
        On Error Resume Next
        fillpages.SetColorFill(iTextSharp.text.BaseColor.BLACK)
        fillpages.SetFontAndSize(bf, 8)
        fillpages.BeginText()

        fillpages.SetFontAndSize(bf, 8)
        sval = txtPAN.Text.ToUpper
        ' Spacing of 16 spreads the PAN letters across the form's character boxes. Spacing stays
        ' in the text state, so each later field sets it again, mostly back to 0.
        fillpages.SetCharacterSpacing(16)
        fillpages.ShowTextAligned(Element.ALIGN_JUSTIFIED, sval, 195, 793, 0)

        fillpages.SetFontAndSize(bf, 8)
        ' Val reads only the leading numeric part, so "1,200" prints as 1, "abc" or an empty box
        ' prints as 0, and "1200.50" prints as 1200.5.
        sval = Val(txtTaxPayableOnTotalIncome.Text).ToString
        fillpages.SetCharacterSpacing(0)
        ' Right alignment at x = 556 lines the amounts up on their right edge; each row sits about
        ' 13 to 17 points below the previous one, from 737 down to 387.
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 737 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtRebate87A.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 722 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtTaxAfterRebate.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 707 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtSurcharge.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 692 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtCess.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 679 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtTotalTaxSCCess.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 664 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtRelief.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 650 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtTaxAfterRelief.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 635 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txt234A.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 622 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txt234B.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 607 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txt234C.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 592 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtTotalTaxAndInterest.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 577 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtTotalAdvTax.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 562 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtTotalSATax.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 548 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtTotalTDSClaimed.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 534 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtTotalTCSClaimed.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 520 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtTotalTaxesPaid.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 506 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtTotalPayable.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 491 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtRefund.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 474 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtExemptIncome.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 448 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        sval = Val(txtNoOfBankAccount.Text).ToString
        fillpages.SetCharacterSpacing(0)
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 556 + 0, 387 + 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        fillpages.SetCharacterSpacing(0)
        ' Bank row 0 uses grid columns 1, 2, 4, 6 and 7. Columns 1, 4 and 6 are skipped when
        ' empty, but column 2 always goes into the wrapped column.
        sval = UCase(sprBA_Sheet1.Cells(0, 1).Text)
        If sval <> "" Then
            fillpages.ShowTextAligned(Element.ALIGN_JUSTIFIED, sval, 70, 342 - 0, 0)
        End If
        fillpages.SetFontAndSize(bf, 7)
        fillpages.SetCharacterSpacing(0)
        ' ColumnText is used for grid column 2 so a long value can wrap inside a narrow box
        ' instead of running into the next printed field.
        Dim clm As New ColumnText(fillpages)
        sval = UCase(sprBA_Sheet1.Cells(0, 2).Text)
        Dim ph As New Paragraph(sval)
        ph.Font.Size = 7
        ' The box spans x 128 to 193 and y 0 to 354, with a leading of 10, so text starts at y 354
        ' and wraps downward. The paragraph uses its own font at size 7, not bf.
        clm.SetSimpleColumn(ph, 128, 354 - 0, 193, 0, 10, Element.ALIGN_LEFT)
        fillpages.SetFontAndSize(bf, 8)
        fillpages.SetCharacterSpacing(0)
        sval = sprBA_Sheet1.Cells(0, 4).Text
        If sval <> "" Then
            fillpages.ShowTextAligned(Element.ALIGN_JUSTIFIED, sval, 200, 342 - 0, 0)
        End If
        fillpages.SetFontAndSize(bf, 8)
        fillpages.SetCharacterSpacing(0)
        sval = UCase(sprBA_Sheet1.Cells(0, 6).Text)
        If sval <> "" Then
            fillpages.ShowTextAligned(Element.ALIGN_JUSTIFIED, sval, 345, 342 - 0, 0)
        End If
        ' The text block is closed before the image and clm.Go, because both write content of
        ' their own that must not sit inside an open text block. BeginText afterwards reopens it
        ' for the next row.
        fillpages.EndText()
        ' A True value in grid column 7 places the image img at x 480 on this row's line.
        If sprBA_Sheet1.Cells(0, 7).Value = True Then
            fillpages.SetFontAndSize(bf, 60)
            img.SetAbsolutePosition(480, 342 - 0)
            fillpages.AddImage(img)
        End If
        ' Go renders the paragraph set by SetSimpleColumn. The same ColumnText is reused for row 1
        ' after a new SetSimpleColumn call.
        clm.Go()
        fillpages.BeginText()

        ' Bank row 1 repeats the row 0 layout 20 points lower (y 322 instead of 342). Its wrapped
        ' column starts at 336 instead of 354.
        fillpages.SetFontAndSize(bf, 8)
        fillpages.SetCharacterSpacing(0)
        sval = UCase(sprBA_Sheet1.Cells(1, 1).Text)
        If sval <> "" Then
            fillpages.ShowTextAligned(Element.ALIGN_JUSTIFIED, sval, 70, 322 - 0, 0)
        End If
        fillpages.SetFontAndSize(bf, 7)
        fillpages.SetCharacterSpacing(0)
        sval = UCase(sprBA_Sheet1.Cells(1, 2).Text)
        ph = New Paragraph(sval)
        ph.Font.Size = 7
        clm.SetSimpleColumn(ph, 128, 336 - 0, 193, 0, 10, Element.ALIGN_LEFT)
        fillpages.SetFontAndSize(bf, 8)
        fillpages.SetCharacterSpacing(0)
        sval = sprBA_Sheet1.Cells(1, 4).Text
        If sval <> "" Then
            fillpages.ShowTextAligned(Element.ALIGN_JUSTIFIED, sval, 200, 322 - 0, 0)
        End If
        fillpages.SetFontAndSize(bf, 8)
        fillpages.SetCharacterSpacing(0)
        sval = UCase(sprBA_Sheet1.Cells(1, 6).Text)
        If sval <> "" Then
            fillpages.ShowTextAligned(Element.ALIGN_JUSTIFIED, sval, 345, 322 - 0, 0)
        End If
        fillpages.EndText()
        If sprBA_Sheet1.Cells(1, 7).Value = True Then
            fillpages.SetFontAndSize(bf, 60)
            img.SetAbsolutePosition(480, 322 - 0)
            fillpages.AddImage(img)
        End If
        clm.Go()
        fillpages.BeginText()

        fillpages.SetFontAndSize(bf, 8)
        fillpages.SetCharacterSpacing(0)
        ' The verification name and the son/daughter-of name pass through ReplaceSpecialCharacter
        ' before being upper-cased. Place and date below are only upper-cased.
        sval = GalreRen_TDS.ReplaceSpecialCharacter(txtVerName.Text).ToUpper
        fillpages.ShowTextAligned(Element.ALIGN_JUSTIFIED, sval, 47, 244 - 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        fillpages.SetCharacterSpacing(0)
        sval = GalreRen_TDS.ReplaceSpecialCharacter(txtSonDaughter.Text).ToUpper
        fillpages.ShowTextAligned(Element.ALIGN_JUSTIFIED, sval, 276, 244 - 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        fillpages.SetCharacterSpacing(0)
        sval = txtPlace.Text.ToUpper
        fillpages.ShowTextAligned(Element.ALIGN_JUSTIFIED, sval, 65, 192 - 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        fillpages.SetCharacterSpacing(0)
        sval = mskDate.Text.ToUpper
        fillpages.ShowTextAligned(Element.ALIGN_JUSTIFIED, sval, 65, 181 - 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        ' Spacing of 11.5 spreads the TRP PIN across its character boxes; it is reset to 0 for the
        ' TRP name that follows.
        fillpages.SetCharacterSpacing(11.5)
        sval = txtTRPPin.Text
        fillpages.ShowTextAligned(Element.ALIGN_JUSTIFIED, sval, 42, 138 - 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        fillpages.SetCharacterSpacing(0)
        sval = txtTRPName.Text.ToUpper
        fillpages.ShowTextAligned(Element.ALIGN_JUSTIFIED, sval, 195, 138 - 0, 0)

        fillpages.SetFontAndSize(bf, 8)
        fillpages.SetCharacterSpacing(0)
        ' The TRP amount is printed exactly as typed, without Val, right-aligned at x 280.
        sval = txtTRPAmtPaid.Text
        fillpages.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, sval, 280, 124 - 0, 0)

        fillpages.EndText()
        ' Closing the document writes the finished PDF to fs. The reader is closed last because
        ' the imported page's content is read from it while the document is being written.
        document.Close()
        fs.Close()
        reader.Close()
    End Sub
End Class
