' Fills page 6 of the AY 2016 ITR-1 template PDF with the PAN and the TDS2 and IT schedule grids,
' and merges numbered temporary PDF pieces into one final file for AY 2015 or AY 2016. It also
' handles the form's running totals, grid row deletion and print preview. Pieces live in
' Temp\<computer name> under the startup folder. PopulateITRAY2016Page6 writes piece
' ITR1_2016-6.pdf there, so it must run before ExtractAndMergeFormAY2016 for that page to be
' included. The merge requires piece 1, appends any later pieces that exist and then deletes them
' all. Total boxes are recalculated in full from their source boxes on each change. A grid delete
' handler removes the database record before the grid row when the row carries a saved ID.
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Directory
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports ObtaNex.TaxPro_TDS
Imports RestSharp
Imports Newtonsoft.Json
Imports ObtaNex.JsonParser
Imports System.Net.Mail
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports VB = Microsoft.VisualBasic
Imports OpenQA.Selenium
Imports System.ServiceModel
Imports OpenQA.Selenium.Chrome
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports OpenQA.Selenium.Support.UI
Imports FarPoint.Win.Spread.Model
Imports HtmlAgilityPack
Imports System.Web
Imports OpenQA.Selenium.Interactions
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

#Region "PDF Creator-2016"

    '===========================ITR DOCUMENTS PLAIN PDF CREATOR AY-2016=============================

#Region "PDF Pages--AY-2016"

    '****************************PDF-P6=Schedule TDS2 and Schedule IT************************
    Private Sub PopulateITRAY2016Page6()

        ' Pieces are kept in a folder named after the computer, so each machine writes its
        ' temporary PDFs to its own folder.
        If Not Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName) Then
            Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName)
        End If

        ' The blank template. Its page 6 is imported below as the background for the overlay text.
        Dim Sourcefile As String = Application.StartupPath & "\ITR\ITR1_2016.pdf"
        ' The "-6" suffix makes this the sixth piece, which ExtractAndMergeFormAY2016 appends and
        ' then deletes.
        Dim Outputfile As String = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2016-6.pdf"

        ' The reader is opened before the error handler is set, so a missing template raises
        ' straight to the caller with nothing to clean up.
        Dim reader As New iTextSharp.text.pdf.PdfReader(Sourcefile)
        ' Until the On Error Resume Next below, any failure jumps to L1, which closes the stream
        ' and reader and rethrows.
        On Error GoTo L1
        ' The output page takes page 1's size and rotation, and page 6 is drawn onto it unscaled
        ' at 0,0.
        Dim objSize As iTextSharp.text.Rectangle = reader.GetPageSizeWithRotation(1)
        Dim doc As New iTextSharp.text.Document(objSize)
        ' FileMode.Create truncates any -6 piece left from an earlier run.
        Dim fs As New FileStream(Outputfile, FileMode.Create, FileAccess.Write)
        Dim writer As PdfWriter = PdfWriter.GetInstance(doc, fs)

        ' The document must be open before DirectContent and imported pages can be written.
        doc.Open()

        ' This non-embedded Helvetica Bold with Windows-1252 encoding is used by every
        ' ShowTextAligned call below. The ColumnText paragraphs use the Paragraph's own font
        ' instead.
        Dim pdfFont As BaseFont = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
        ' Holds a PDF object
        Dim cb As PdfContentByte = writer.DirectContent

        Dim strText As String

        '---------Add New Page-----------------
        Dim new_page As PdfImportedPage = writer.GetImportedPage(reader, 6)
        ' Stamps the imported page 6 as the background. Everything written afterwards is drawn on
        ' top of it.
        cb.AddTemplate(new_page, 0, 0)
        ' From here on a failing statement is skipped and the next one runs, so a bad cell leaves
        ' a gap on the page instead of aborting. L1 no longer fires after this point.
        On Error Resume Next

        cb.SetColorFill(BaseColor.BLACK)
        cb.SetFontAndSize(pdfFont, 8)
        ' Font and spacing are set again before each value because they are text state that
        ' carries over inside the BeginText/EndText block.
        cb.BeginText()
        cb.SetFontAndSize(pdfFont, 8)

        strText = txtPAN.Text.ToUpper
        ' Sixteen points of extra spacing spread the PAN characters apart. Every later value
        ' resets spacing to 0 because the setting persists in the text state.
        cb.SetCharacterSpacing(16)
        cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 164, 798, 0)

        '---------------------SCHDULE TDS2--------------------------
        Dim Y As Long = 772
        ' Prints grid rows 21 to 30, at most ten. Fewer are printed when NonEmptyRowCount is
        ' smaller, and none when it is 21 or less.
        For i As Integer = 21 To sprTDS2_Sheet1.NonEmptyRowCount - 1
            ' Caps output at row 30. With NonEmptyRowCount 40, rows 31 to 39 are not printed on
            ' this page.
            If i = 31 Then Exit For
            cb.SetFontAndSize(pdfFont, 7.5)
            ' Column 1 goes at x 60, and columns 3 and 4 are left-placed at 213 and 280. Columns 5
            ' to 7 are right-aligned, so their amounts end at 390, 480 and 550.
            strText = sprTDS2_Sheet1.Cells(i, 1).Text.ToUpper
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 60, Y, 0)
            '================================================
            Dim variable_col_text As New ColumnText(cb)
            strText = sprTDS2_Sheet1.Cells(i, 2).Text
            Dim p1 As New Paragraph(strText)
            p1.Font.Size = 7

            ' The box spans x 117 to 224 (107 points wide) with 10-point leading. Its corners are
            ' y 0 and Y+14, so text starts 14 points above the row baseline and wraps downward,
            ' possibly into the space of the rows below.
            variable_col_text.SetSimpleColumn(p1, 117, Y + 14, 224, 0, 10, Element.ALIGN_LEFT)
            ' ColumnText writes its own text objects, and PDF text blocks cannot nest. The open
            ' block is therefore ended before Go and a new one begun after it, which is why the
            ' font is set again next.
            cb.EndText()
            variable_col_text.Go()
            cb.BeginText()

            cb.SetFontAndSize(pdfFont, 7.5)
            strText = sprTDS2_Sheet1.Cells(i, 3).Text
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 213, Y, 0)

            cb.SetFontAndSize(pdfFont, 7.5)
            strText = sprTDS2_Sheet1.Cells(i, 4).Text
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 280, Y, 0)

            cb.SetFontAndSize(pdfFont, 7.5)
            strText = sprTDS2_Sheet1.Cells(i, 5).Text
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, strText, 390, Y, 0)

            cb.SetFontAndSize(pdfFont, 7.5)
            strText = sprTDS2_Sheet1.Cells(i, 6).Text
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, strText, 480, Y, 0)

            cb.SetFontAndSize(pdfFont, 7.5)
            strText = sprTDS2_Sheet1.Cells(i, 7).Text
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, strText, 550, Y, 0)

            ' Y is a Long, so the 22.5 step is rounded on assignment. 772 - 22.5 = 749.5 is stored
            ' as 750 under round-half-to-even, and 727.5 becomes 728, so rows end up 22 points
            ' apart.
            Y = Y - 22.5
        Next
        '-----------------------SCHEDULE IT----------------------------------------
        Y = 486
        ' Prints Schedule IT rows 5 to 23, at most nineteen, starting at y 486 and dropping 24
        ' points per row. Row 23 therefore sits at 486 - 18 × 24 = 54.
        For i As Integer = 5 To sprIT_Sheet1.NonEmptyRowCount - 1
            If i = 24 Then Exit For
            cb.SetFontAndSize(pdfFont, 8)
            strText = sprIT_Sheet1.Cells(i, 2).Text
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 85, Y, 0)

            ' The date is printed only when the cell parses as a date, then reformatted as
            ' day/month/year. An empty or unparseable cell leaves the date space blank.
            If IsDate(sprIT_Sheet1.Cells(i, 3).Text) Then
                cb.SetFontAndSize(pdfFont, 8)
                strText = CDate(sprIT_Sheet1.Cells(i, 3).Text).ToString("dd/MM/yyyy")
                cb.SetCharacterSpacing(0)
                cb.ShowTextAligned(Element.ALIGN_JUSTIFIED, strText, 240, Y, 0)
            End If

            ' Columns 4 and 5 are right-aligned at x 435 and 550.
            cb.SetFontAndSize(pdfFont, 8)
            strText = sprIT_Sheet1.Cells(i, 4).Text
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, strText, 435, Y, 0)

            cb.SetFontAndSize(pdfFont, 8)
            strText = sprIT_Sheet1.Cells(i, 5).Text
            cb.SetCharacterSpacing(0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, strText, 550, Y, 0)

            Y -= 24
        Next

        ' The text block must be ended before doc.Close writes the page. The reader is closed last
        ' because the imported page is read from it until the document is finished.
        cb.EndText()
        doc.Close()
        fs.Close()
        reader.Close()
        Exit Sub
' Reached only for errors raised before On Error Resume Next. Err.GetException keeps the original
' exception, so the caller sees the real cause after cleanup.
L1:
        Dim ex As Exception = Err.GetException()
        ' fs is Nothing when the failure came before the FileStream was created.
        If fs IsNot Nothing Then fs.Close()
        reader.Close()
        Throw ex
    End Sub
#End Region

#Region "Extract and Merge Form -AY2015"
    'Extract & Merge Form AY2015
    Public Sub ExtractAndMergePdfPages()
        Dim detailsFileName As String = String.Empty
        Dim pageCount As Int32

        Dim reader As iTextSharp.text.pdf.PdfReader = Nothing
        Dim copyDoc As iTextSharp.text.Document = Nothing
        Dim copy As iTextSharp.text.pdf.PdfCopy = Nothing
        Dim outStream As FileStream = Nothing
        Dim importedPage As iTextSharp.text.pdf.PdfImportedPage = Nothing
        Dim k As Short

        Dim Source As String
        Dim Extracted As String
        Dim Outputfile As String

        ' Any failure jumps to L1, which reports it, closes whatever is open and exits. When the
        ' failure comes before the delete loop, the pieces are left on disk.
        On Error GoTo L1
        If Not Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName) Then
            Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName)
        End If

        Source = Application.StartupPath & "\ITR\ITR1_2015.pdf"
        Extracted = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2015-1.pdf"
        Outputfile = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2015-F.pdf"

        ' Piece 1 is required. If it is missing, the PdfReader constructor fails and the merge
        ' stops with a message. Pieces 2 to 5 are optional.
        detailsFileName = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2015-1.pdf"

        reader = New iTextSharp.text.pdf.PdfReader(detailsFileName)
        pageCount = reader.NumberOfPages

        ' Create new document
        copyDoc = New iTextSharp.text.Document(reader.GetPageSizeWithRotation(1))

        ' Create copy instance
        outStream = New FileStream(Outputfile, FileMode.Create)
        ' PdfCopy copies whole pages unchanged, so each piece's drawn content and page size carry
        ' over as they are.
        copy = New iTextSharp.text.pdf.PdfCopy(copyDoc, outStream)

        ' Open document
        copyDoc.Open()

        ' Copy pages
        For i As Integer = 1 To pageCount
            importedPage = copy.GetImportedPage(reader, i)
            copy.AddPage(importedPage)
        Next

        reader.Close()
        reader = Nothing

        ' Pieces are appended in suffix order and absent ones are skipped. For example, with
        ' pieces 1, 2 and 4 on disk the output holds their pages in the order 1, 2, 4.
        For k = 2 To 5
            detailsFileName = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2015-" & k.ToString & ".pdf"
            If File.Exists(detailsFileName) Then

                reader = New iTextSharp.text.pdf.PdfReader(detailsFileName)
                pageCount = reader.NumberOfPages
                ' The size is set before this piece's pages are added, so they take this piece's
                ' size rather than piece 1's.
                copyDoc.SetPageSize(reader.GetPageSizeWithRotation(1))
                ' Copy pages
                For i As Integer = 1 To pageCount
                    importedPage = copy.GetImportedPage(reader, i)

                    copy.AddPage(importedPage)

                Next

                ' Clearing the reference after closing keeps L1 from closing the same reader
                ' again.
                reader.Close()
                reader = Nothing
            End If
        Next

        ' Close document
        copyDoc.Close()

        'Delete the files
        For k = 1 To 5
            ' Pieces are deleted only after copyDoc.Close has written the merged file.
            detailsFileName = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2015-" & k.ToString & ".pdf"
            If File.Exists(detailsFileName) Then
                My.Computer.FileSystem.DeleteFile(detailsFileName)
            End If
        Next
        On Error Resume Next
        ' Opens the merged file through Explorer, which passes it to the PDF handler registered in
        ' Windows. The preceding On Error Resume Next makes a launch failure silent.
        Shell("explorer " & Outputfile, vbMaximizedFocus)
L0:
        Exit Sub
L1:
        ' Reports the error and releases the stream and reader. Resume L0 then clears the error
        ' and leaves the method.
        MsgBox("ExtractAndMergeForm : " & Err.Description)
        If outStream IsNot Nothing Then outStream.Close()
        If reader IsNot Nothing Then reader.Close()
        Resume L0
    End Sub

#End Region

#Region "Extract and Merge Form - AY2016"
    'Extract & Merge Form AY2016
    Public Sub ExtractAndMergeFormAY2016()
        Dim detailsFileName As String = String.Empty
        Dim pageCount As Int32

        Dim reader As iTextSharp.text.pdf.PdfReader = Nothing
        Dim copyDoc As iTextSharp.text.Document = Nothing
        Dim copy As iTextSharp.text.pdf.PdfCopy = Nothing
        Dim outStream As FileStream = Nothing
        Dim importedPage As iTextSharp.text.pdf.PdfImportedPage = Nothing
        Dim k As Short

        Dim Source As String
        Dim Extracted As String
        Dim Outputfile As String

        On Error GoTo L1
        If Not Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName) Then
            Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName)
        End If

        Source = Application.StartupPath & "\ITR\ITR1_2016.pdf"
        Extracted = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2016-1.pdf"
        Outputfile = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2016-F.pdf"

        detailsFileName = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2016-1.pdf"

        ' Same steps as the AY2015 merge, but with ITR1_2016 names and pieces up to 6.
        reader = New iTextSharp.text.pdf.PdfReader(detailsFileName)
        pageCount = reader.NumberOfPages

        ' Create new document
        copyDoc = New iTextSharp.text.Document(reader.GetPageSizeWithRotation(1))

        ' Create copy instance
        outStream = New FileStream(Outputfile, FileMode.Create)
        copy = New iTextSharp.text.pdf.PdfCopy(copyDoc, outStream)

        ' Open document
        copyDoc.Open()

        ' Copy pages
        For i As Integer = 1 To pageCount
            importedPage = copy.GetImportedPage(reader, i)
            copy.AddPage(importedPage)
        Next

        reader.Close()
        reader = Nothing

        ' Piece 6 comes from PopulateITRAY2016Page6. If that has not run, the merged file simply
        ' lacks that page.
        For k = 2 To 6
            detailsFileName = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2016-" & k.ToString & ".pdf"
            If File.Exists(detailsFileName) Then

                reader = New iTextSharp.text.pdf.PdfReader(detailsFileName)
                pageCount = reader.NumberOfPages
                copyDoc.SetPageSize(reader.GetPageSizeWithRotation(1))
                ' Copy pages
                For i As Integer = 1 To pageCount
                    importedPage = copy.GetImportedPage(reader, i)

                    copy.AddPage(importedPage)

                Next

                reader.Close()
                reader = Nothing
            End If
        Next

        ' Close document
        copyDoc.Close()

        'Delete the files
        For k = 1 To 6
            ' Deleting pieces 1 to 6 clears the folder for the next generation run.
            detailsFileName = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\ITR1_2016-" & k.ToString & ".pdf"
            If File.Exists(detailsFileName) Then
                My.Computer.FileSystem.DeleteFile(detailsFileName)
            End If
        Next
        On Error Resume Next
        Shell("explorer " & Outputfile, vbMaximizedFocus)
L0:
        Exit Sub
L1:
        ' The message prefix names this method, so the user can tell which year's merge failed.
        MsgBox("ExtractAndMergeFormAY2016 : " & Err.Description)
        If outStream IsNot Nothing Then outStream.Close()
        If reader IsNot Nothing Then reader.Close()
        Resume L0
    End Sub

#End Region

#End Region

#Region "TextChanged Events"
    ''' <summary>
    ''' Both exempt-income handlers run the same sum, so the total is right whichever box is edited
    ''' last.
    ''' </summary>
    Private Sub txtAgriExempt_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtAgriExempt.TextChanged
        ' Val reads the leading number and gives 0 for blank or non-numeric text. For example,
        ' "1500" and "" give 1500, which is turned into text on assignment.
        txtExemptIncome.Text = Val(txtAgriExempt.Text) + Val(txtOtherExempt.Text)
    End Sub
    Private Sub txtOtherExempt_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtOtherExempt.TextChanged
        txtExemptIncome.Text = Val(txtAgriExempt.Text) + Val(txtOtherExempt.Text)
    End Sub
#End Region

    Private Sub btnNonEReturnAck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNonEReturnAck.Click
        ' Errors are skipped, so the Explorer call below runs even when PDF generation fails.
        On Error Resume Next
        ' Exact match on the AY label. "2016-2017" selects the AY2016 acknowledgement builder, and
        ' any other value uses the older one.
        If lblAY.Text = "2016-2017" Then
            PopulateITRVAY2016()
        Else
            PopulateITRV()
        End If
        ' The same path is opened whichever builder ran.
        Dim ITRV As String = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "\itrvF.pdf"
        Shell("explorer " & ITRV, vbMaximizedFocus)
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub DeleteRowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteRowToolStripMenuItem.Click
        Dim strSQL As String
        Dim ID As Long
        On Error GoTo L1
        If MsgBox("Do you want to delete the selected row?", vbQuestion + vbYesNo) = vbYes Then
            ' Column 0 holds the database ID. Val turns an empty cell into 0, which marks a row
            ' that was never saved.
            ID = Val(sprBA_Sheet1.Cells(sprBA_Sheet1.ActiveRowIndex, 0).Value)
            ' A saved row is deleted from TDS_ITRScheduleBA first, then from the grid. If the
            ' database delete fails, L1 reports it and the grid row stays.
            If ID > 0 Then
                DataGateway.CheckDatabaseConnection()
                ' ID is a Long, so only its decimal digits are joined into the SQL text.
                strSQL = "Delete From TDS_ITRScheduleBA Where ID =" & ID.ToString
                Connect.RunSql(strSQL)
                sprBA_Sheet1.RemoveRows(sprBA_Sheet1.ActiveRowIndex, 1)
            Else
                sprBA_Sheet1.RemoveRows(sprBA_Sheet1.ActiveRowIndex, 1)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmITR1 : DeleteRowToolStripMenuItem_Click " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub

    Private Sub PreviewPrintSheetToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreviewPrintSheetToolStripMenuItem.Click
        ' The print title combines the assessee name, the AY label and the schedule name.
        PrintSpreadSheet(sprBA, "ITR-1 : Name: " & strAssesseeName & " - AY " & Me.lblAY.Text & " - Schedule-BA", "TaxPro e-TDS")
    End Sub

    Private Sub DeleteRowToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteRowToolStripMenuItem1.Click
        Dim strSQL As String
        Dim ID As Long
        On Error GoTo L1
        If MsgBox("Do you want to delete the selected row?", vbQuestion + vbYesNo) = vbYes Then
            ' Same flow as the Schedule BA delete, applied to sprIT and TDS_ITRScheduleIT.
            ID = Val(sprIT_Sheet1.Cells(sprIT_Sheet1.ActiveRowIndex, 0).Value)
            If ID > 0 Then
                DataGateway.CheckDatabaseConnection()
                strSQL = "Delete From TDS_ITRScheduleIT Where ID =" & ID.ToString
                Connect.RunSql(strSQL)
                sprIT_Sheet1.RemoveRows(sprIT_Sheet1.ActiveRowIndex, 1)
            Else
                sprIT_Sheet1.RemoveRows(sprIT_Sheet1.ActiveRowIndex, 1)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmITR1 : DeleteRowToolStripMenuItem1_Click " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub

    Private Sub PreviewPrintSheetToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreviewPrintSheetToolStripMenuItem1.Click
        PrintSpreadSheet(sprIT, "ITR-1 : Name: " & strAssesseeName & " - AY " & Me.lblAY.Text & " - Schedule-IT", "TaxPro e-TDS")
    End Sub

    Private Sub DeleteRowToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteRowToolStripMenuItem2.Click
        Dim strSQL As String
        Dim ID As Long
        On Error GoTo L1
        If MsgBox("Do you want to delete the selected row?", vbQuestion + vbYesNo) = vbYes Then
            ' Same flow as the Schedule BA delete, applied to sprTDS1 and TDS_ITRScheduleTDS1.
            ID = Val(sprTDS1_Sheet1.Cells(sprTDS1_Sheet1.ActiveRowIndex, 0).Value)
            If ID > 0 Then
                DataGateway.CheckDatabaseConnection()
                strSQL = "Delete From TDS_ITRScheduleTDS1 Where ID =" & ID.ToString
                Connect.RunSql(strSQL)
                sprTDS1_Sheet1.RemoveRows(sprTDS1_Sheet1.ActiveRowIndex, 1)
            Else
                sprTDS1_Sheet1.RemoveRows(sprTDS1_Sheet1.ActiveRowIndex, 1)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmITR1 : DeleteRowToolStripMenuItem2_Click " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub

    Private Sub PreviewPrintSheetToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreviewPrintSheetToolStripMenuItem2.Click
        PrintSpreadSheet(sprTDS1, "ITR-1 : Name: " & strAssesseeName & " - AY " & Me.lblAY.Text & " - Schedule-TDS1", "TaxPro e-TDS")
    End Sub

    Private Sub DeleteRowToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteRowToolStripMenuItem3.Click
        Dim strSQL As String
        Dim ID As Long
        On Error GoTo L1
        If MsgBox("Do you want to delete the selected row?", vbQuestion + vbYesNo) = vbYes Then
            ' Same flow as the Schedule BA delete, applied to sprTDS2 and TDS_ITRScheduleTDS2.
            ID = Val(sprTDS2_Sheet1.Cells(sprTDS2_Sheet1.ActiveRowIndex, 0).Value)
            If ID > 0 Then
                DataGateway.CheckDatabaseConnection()
                strSQL = "Delete From TDS_ITRScheduleTDS2 Where ID =" & ID.ToString
                Connect.RunSql(strSQL)
                sprTDS2_Sheet1.RemoveRows(sprTDS2_Sheet1.ActiveRowIndex, 1)
            Else
                sprTDS2_Sheet1.RemoveRows(sprTDS2_Sheet1.ActiveRowIndex, 1)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmITR1 : DeleteRowToolStripMenuItem3_Click " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub

    Private Sub PreviewPrintSheetToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreviewPrintSheetToolStripMenuItem3.Click
        PrintSpreadSheet(sprTDS2, "ITR-1 : Name: " & strAssesseeName & " - AY " & Me.lblAY.Text & " - Schedule-TDS2", "TaxPro e-TDS")
    End Sub

    Private Sub txt80CCD1B_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt80CCD1B.TextChanged
        ' Recomputes the deduction total from all nineteen section boxes when this box changes,
        ' with blanks counted as 0.
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + _
                                 Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + _
                                 Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + _
                                 Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txtTotalTCSClaimed_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTotalTCSClaimed.TextChanged
        ' The total taxes paid is the sum of the four total boxes, recomputed when the TCS total
        ' changes.
        txtTotalTaxesPaid.Text = Val(txtTotalAdvTax.Text) + Val(txtTotalSATax.Text) + Val(txtTotalTDSClaimed.Text) + Val(txtTotalTCSClaimed.Text)
    End Sub

    Private Sub txtLand_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtLand.DragOver

    End Sub

    Private Sub txtLand_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtLand.Enter
        ' Selecting the whole value on entry lets typing replace the amount rather than append to
        ' it.
        txtLand.SelectAll()
    End Sub

    Private Sub txtLand_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtLand.TextChanged
        ' Each asset box's handler runs this same five-box sum. For example, 100000 in land and
        ' 25000 in cash give 125000.
        txtTotalAsset.Text = Val(txtLand.Text) + Val(txtBuilding.Text) + Val(txtCashInHand.Text) + Val(txtJewellery.Text) + Val(txtVehicles.Text)
    End Sub

    Private Sub txtBuilding_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtBuilding.Enter
        txtBuilding.SelectAll()
    End Sub

    Private Sub txtBuilding_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtBuilding.TextChanged
        txtTotalAsset.Text = Val(txtLand.Text) + Val(txtBuilding.Text) + Val(txtCashInHand.Text) + Val(txtJewellery.Text) + Val(txtVehicles.Text)
    End Sub

    Private Sub txtCashInHand_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtCashInHand.Enter
        txtCashInHand.SelectAll()
    End Sub

    Private Sub txtCashInHand_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtCashInHand.TextChanged
        txtTotalAsset.Text = Val(txtLand.Text) + Val(txtBuilding.Text) + Val(txtCashInHand.Text) + Val(txtJewellery.Text) + Val(txtVehicles.Text)
    End Sub

    Private Sub txtJewellery_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtJewellery.Enter
        txtJewellery.SelectAll()
    End Sub

    Private Sub txtJewellery_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtJewellery.TextChanged
        txtTotalAsset.Text = Val(txtLand.Text) + Val(txtBuilding.Text) + Val(txtCashInHand.Text) + Val(txtJewellery.Text) + Val(txtVehicles.Text)
    End Sub

    Private Sub txtVehicles_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtVehicles.Enter
        txtVehicles.SelectAll()
    End Sub

    Private Sub txtVehicles_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtVehicles.TextChanged
        txtTotalAsset.Text = Val(txtLand.Text) + Val(txtBuilding.Text) + Val(txtCashInHand.Text) + Val(txtJewellery.Text) + Val(txtVehicles.Text)
    End Sub

    Private Sub sprTCS_Advance(ByVal sender As Object, ByVal e As AdvanceEventArgs) Handles sprTCS.Advance
        If e.AdvanceNext = True Then
            ' Moving forward past the last cell adds a blank row, so the grid grows as entries are
            ' typed.
            sprTCS_Sheet1.RowCount = sprTCS_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprTCS_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles sprTCS.KeyDown
        Dim ActiveRow As Integer
        Dim ActiveCol As Integer
        ActiveRow = sprTCS_Sheet1.ActiveRowIndex
        ActiveCol = sprTCS_Sheet1.ActiveColumnIndex
        ' Delete or Escape clears the active cell only when it is selected and neither its column
        ' nor the cell itself is locked.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprTCS_Sheet1.IsSelected(ActiveRow, ActiveCol) And sprTCS_Sheet1.Columns(ActiveCol).Locked = False Then
                If sprTCS_Sheet1.Cells(ActiveRow, ActiveCol).Locked = False Then
                    sprTCS_Sheet1.Cells(ActiveRow, ActiveCol).ResetText()
                End If
            End If
        End If
    End Sub

    Private Sub sprTCS_Sheet1_CellChanged(ByVal sender As Object, ByVal e As SheetViewEventArgs) Handles sprTCS_Sheet1.CellChanged
        ' -1 marks a change not tied to a single cell, which is ignored.
        If e.Row = -1 Or e.Column = -1 Then Exit Sub
        ' Column 4 holds the amounts, so only edits there change the total.
        If e.Column = 4 Then
            CalculateSchTCSTotal()
        End If
    End Sub

    Private Sub CalculateSchTCSTotal()
        Dim i As Integer
        Dim intTotal As Double
        intTotal = 0
        txtTotalTCS.Text = ""
        ' Sums column 4 up to the last non-empty row, with blank cells counted as 0 by Val.
        For i = 0 To sprTCS_Sheet1.NonEmptyRowCount - 1
            intTotal = intTotal + Val(sprTCS_Sheet1.Cells(i, 4).Value)
        Next
        ' Math.Round defaults to round-half-to-even. For example, 300.7 shows as 301 and 300.5
        ' shows as 300.
        txtTotalTCS.Text = Math.Round(intTotal, 0)
    End Sub

    Private Sub DeleteRowToolStripMenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteRowToolStripMenuItem4.Click
        Dim strSQL As String
        Dim ID As Long
        On Error GoTo L1
        If MsgBox("Do you want to delete the selected row?", vbQuestion + vbYesNo) = vbYes Then
            ' Same flow as the Schedule BA delete, applied to sprTCS and TDS_ITRScheduleTCS.
            ID = Val(sprTCS_Sheet1.Cells(sprTCS_Sheet1.ActiveRowIndex, 0).Value)
            If ID > 0 Then
                DataGateway.CheckDatabaseConnection()
                strSQL = "Delete From TDS_ITRScheduleTCS Where ID =" & ID.ToString
                Connect.RunSql(strSQL)
                sprTCS_Sheet1.RemoveRows(sprTCS_Sheet1.ActiveRowIndex, 1)
            Else
                sprTCS_Sheet1.RemoveRows(sprTCS_Sheet1.ActiveRowIndex, 1)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmITR1 : DeleteRowToolStripMenuItem4_Click " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub
End Class
