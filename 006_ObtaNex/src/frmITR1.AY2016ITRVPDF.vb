' Fills page 1 of a PDF template from the ITR folder with the values in the form's controls and
' writes the result to a per-computer folder under Temp. PopulateITRVAY2016 imports that page as a
' background, then draws text at fixed page coordinates in two text blocks. Between the blocks it
' places the shared img image at a spot chosen by cboRetCode. Name and address fields are drawn as
' given, with wider character spacing where the form has one box per character. Amounts go through
' Val and are right-aligned to x=530, and a negative amount gets a separate minus sign. Each call
' replaces the same output file, and the document must be closed before the reader.
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

    Private Sub PopulateITRVAY2016()

        ' Each machine writes into its own subfolder, so computers running from a shared install
        ' path do not overwrite each other's output.
        If Not System.IO.Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName) Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName)
        End If

        'Source pdf path
        Dim yourPDF As String = Application.StartupPath & "\ITR\itrv_2016.pdf"
        'Output pdf path
        Dim newFile As String = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\itrvF.pdf"


        ' The earlier output is removed first. If a viewer still has itrvF.pdf open, the delete
        ' throws and nothing new is written.
        If File.Exists(newFile) Then File.Delete(newFile)
        ' Only page 1 of the template is read, and only page 1 of the output is filled.
        Dim reader As New PdfReader(yourPDF)

        ''size of a page
        Dim size As iTextSharp.text.Rectangle = reader.GetPageSizeWithRotation(1)

        ' The output page takes the template's size and rotation, so the imported page placed at
        ' the origin covers it exactly.
        Dim doc As New Document(size)
        Dim fs As New FileStream(newFile, FileMode.Create, FileAccess.Write)
        ' Open the stream 
        Dim writer As PdfWriter = PdfWriter.GetInstance(doc, fs)
        ' The document must be open before the writer's direct content and imported pages can be
        ' used.
        doc.Open()
        ' Makes sure we can write text in the file (IMPORTANT)
        Dim font_noraml As BaseFont = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
        Dim cb As PdfContentByte = writer.DirectContent

        Dim page As PdfImportedPage
        Dim text As String

        ' The template goes down first, so every later string and image is painted over it.
        page = writer.GetImportedPage(reader, 1)
        cb.AddTemplate(page, 0, 0)
        cb.SetColorFill(BaseColor.BLACK)
        cb.SetFontAndSize(font_noraml, 30)
        cb.BeginText()


        cb.SetFontAndSize(font_noraml, 10)
        ' This line joins first, middle and last name with single spaces. An empty middle name
        ' leaves two spaces between the other names.
        text = txtFirstName.Text & " " & txtMiddleName.Text & " " & txtLastName.Text
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(3, text, 180, 707, 0)


        cb.SetFontAndSize(font_noraml, 35)
        ' A 35-point full stop draws as a large dot, which marks a box on the form. The sex and
        ' return code marks below work the same way.
        text = "."
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(3, text, 148, 694, 0)

        cb.SetFontAndSize(font_noraml, 10)
        text = txtFirstName.Text
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(3, text, 65, 643, 0)


        cb.SetFontAndSize(font_noraml, 10)
        text = txtMiddleName.Text
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(3, text, 192, 643, 0)

        cb.SetFontAndSize(font_noraml, 10)
        text = txtLastName.Text
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(3, text, 318, 643, 0)

        cb.SetFontAndSize(font_noraml, 10)
        text = txtPAN.Text.ToUpper
        ' Spacing of 8 spreads the upper-cased PAN so each character lands in its own box.
        cb.SetCharacterSpacing(8)
        cb.ShowTextAligned(3, text, 424, 643, 0)


        cb.SetFontAndSize(font_noraml, 35)
        cb.SetCharacterSpacing(0)
        text = "."
        ' Only indexes 0 and 1 draw a mark. With no selection (-1) or any other index, the sex row
        ' is left blank.
        If cboSex.SelectedIndex = 0 Then
            cb.ShowTextAligned(3, text, 48, 606, 0)
        ElseIf cboSex.SelectedIndex = 1 Then
            cb.ShowTextAligned(3, text, 107, 606, 0)
        End If

        ' The date is drawn only when the text parses. For example, 5 March 1980 gives "05031980",
        ' and a spacing of 18 spreads those eight digits across the boxes.
        If IsDate(mskDOB.Text) Then
            cb.SetFontAndSize(font_noraml, 10)
            text = CDate(mskDOB.Text).ToString("ddMMyyyy")
            cb.SetCharacterSpacing(18)
            cb.ShowTextAligned(3, text, 240, 600, 0)
        End If


        cb.SetFontAndSize(font_noraml, 10)
        cb.SetCharacterSpacing(0)
        text = txtWard.Text.ToUpper
        cb.ShowTextAligned(3, text, 424, 600, 0)

        ' The address fields use 7.5 points, which lets longer text fit its narrower column.
        cb.SetFontAndSize(font_noraml, 7.5)
        text = txtFlat.Text.ToUpper
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(3, text, 48, 562, 0)

        cb.SetFontAndSize(font_noraml, 7.5)
        text = txtPremises.Text.ToUpper
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(3, text, 168, 562, 0)

        cb.SetFontAndSize(font_noraml, 7.5)
        text = txtRoad.Text.ToUpper
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(3, text, 297, 562, 0)

        cb.SetFontAndSize(font_noraml, 7.5)
        text = txtArea.Text.ToUpper
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(3, text, 424, 562, 0)

        cb.SetFontAndSize(font_noraml, 7.5)
        text = txtCity.Text.ToUpper
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(3, text, 48, 532, 0)


        cb.SetFontAndSize(font_noraml, 7.5)
        text = cboState.Text.ToUpper
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(3, text, 168, 532, 0)

        cb.SetFontAndSize(font_noraml, 7.5)
        text = txtCountry.Text.ToUpper
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(3, text, 314, 532, 0)

        cb.SetFontAndSize(font_noraml, 8)
        text = txtPIN.Text
        ' Spacing of 20 pushes each PIN digit into a separate box, as is done for the date above.
        cb.SetCharacterSpacing(20)
        cb.ShowTextAligned(3, text, 428, 532, 0)

        cb.SetFontAndSize(font_noraml, 22.5)

        cb.SetFontAndSize(font_noraml, 18)
        ' The text block is closed here because an image cannot be drawn inside a PDF text object.
        ' Drawing then resumes with BeginText below.
        cb.EndText()
        ' Indexes 0 to 7 each give img its own position, with three spots in one row and five in
        ' the next. Any other index, including no selection, places no image.
        Select Case cboRetCode.SelectedIndex
            Case 0
                img.SetAbsolutePosition(163, 519)
                cb.AddImage(img)
            Case 1
                img.SetAbsolutePosition(317, 519)
                cb.AddImage(img)
            Case 2
                img.SetAbsolutePosition(436, 519)
                cb.AddImage(img)
            Case 3
                img.SetAbsolutePosition(221, 506)
                cb.AddImage(img)
            Case 4
                img.SetAbsolutePosition(320, 506)
                cb.AddImage(img)
            Case 5
                img.SetAbsolutePosition(380, 506)
                cb.AddImage(img)
            Case 6
                img.SetAbsolutePosition(439, 506)
                cb.AddImage(img)
            Case 7
                img.SetAbsolutePosition(525, 506)
                cb.AddImage(img)
        End Select
        cb.BeginText()
        ' Val reads only the leading numeric part of the text. Entries like "12,000" therefore
        ' become 12. For "-2500", a 15-point minus sign is drawn at x=400, and "2500" is
        ' right-aligned to end at x=530.
        If Val(txtGrossTotalIncome.Text) < 0 Then
            cb.SetFontAndSize(font_noraml, 15)
            cb.ShowTextAligned(3, "-", 400, 440, 0)
            cb.SetFontAndSize(font_noraml, 10)
            cb.SetCharacterSpacing(0)
            ' Negating the Double and assigning it to text converts the number to a string. A
            ' fractional value such as 2500.5 prints as "2500.5".
            text = -Val(txtGrossTotalIncome.Text)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 442, 0)
        Else
            cb.SetFontAndSize(font_noraml, 10)
            text = Val(txtGrossTotalIncome.Text)
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 442, 0)
        End If

        cb.SetFontAndSize(font_noraml, 10)
        text = Val(txtTotalDeduction.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 424, 0)

        ' Taxable income follows the same split-sign layout, two points lower for each row.
        If Val(txtTaxableIncome.Text) < 0 Then
            cb.SetFontAndSize(font_noraml, 15)
            cb.ShowTextAligned(3, "-", 400, 406, 0)
            cb.SetFontAndSize(font_noraml, 10)
            text = -Val(txtTaxableIncome.Text)
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 408, 0)
        Else
            cb.SetFontAndSize(font_noraml, 10)
            text = Val(txtTaxableIncome.Text)
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 408, 0)
        End If

        ' This row shows gross total income only when it is negative, with the same split minus
        ' sign. Otherwise it prints a literal "0".
        If Val(txtGrossTotalIncome.Text) < 0 Then
            cb.SetFontAndSize(font_noraml, 15)
            cb.ShowTextAligned(3, "-", 400, 390, 0)
            cb.SetFontAndSize(font_noraml, 10)
            text = -Val(txtGrossTotalIncome.Text)
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 392, 0)
        Else
            cb.SetFontAndSize(font_noraml, 10)
            text = "0"
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 392, 0)
        End If

        cb.SetFontAndSize(font_noraml, 10)
        text = Val(txtTaxAfterRelief.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 374, 0)

        cb.SetFontAndSize(font_noraml, 10)
        ' The three interest fields are added as numbers before drawing. For example, 100, 250 and
        ' an empty field give 350.
        text = Val(txt234A.Text) + Val(txt234B.Text) + Val(txt234C.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 358, 0)

        cb.SetFontAndSize(font_noraml, 10)
        text = Val(txtTotalTaxAndInterest.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 341, 0)

        cb.SetFontAndSize(font_noraml, 10)
        text = Val(txtTotalAdvTax.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 324, 0)

        cb.SetFontAndSize(font_noraml, 10)
        text = Val(txtTotalSATax.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 307, 0)

        cb.SetFontAndSize(font_noraml, 10)
        text = Val(txtTotalTDSClaimed.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 290, 0)

        cb.SetFontAndSize(font_noraml, 10)
        text = Val(txtTotalTCSClaimed.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 273, 0)

        cb.SetFontAndSize(font_noraml, 10)
        text = Val(txtTotalTaxesPaid.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 256, 0)

        cb.SetFontAndSize(font_noraml, 10)
        text = Val(txtTotalPayable.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 239, 0)

        cb.SetFontAndSize(font_noraml, 10)
        text = Val(txtRefund.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 222, 0)

        cb.SetFontAndSize(font_noraml, 10)
        ' Exempt income stays in the 530 column. The two amounts below it are right-aligned at
        ' x=345, a separate column beside it.
        text = Val(txtExemptIncome.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 530, 197, 0)

        cb.SetFontAndSize(font_noraml, 10)
        text = Val(txtAgriExempt.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 345, 205, 0)

        cb.SetFontAndSize(font_noraml, 10)
        text = Val(txtOtherExempt.Text)
        cb.SetCharacterSpacing(0)
        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, text, 345, 187, 0)

        ' This ends the text block reopened after the return code mark was drawn.
        cb.EndText()
        ' Closing the document finishes the PDF and writes it to the stream. The reader is closed
        ' last because the imported page's content is copied from it while the writer finishes.
        doc.Close()
        fs.Close()
        reader.Close()

    End Sub


End Class
