' Fills page 4 of the ITR1_2015.pdf template with values from the form and saves it as a one-page
' PDF, ITR1_2015-4.pdf, under Temp\<computer name> in the application folder. The single method
' imports that page as a background template and then draws text over it in one text block. It
' first draws the PAN and the three name fields from text boxes, then up to 27 rows of
' sprTDS1_Sheet1, starting at row 3. Each character is placed at a fixed coordinate chosen by its
' position in the string, so the layout depends entirely on these hard-coded x and y values
' matching the boxes printed on the template.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports System.Math

Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Call this after the text boxes and the sheet are filled. It overwrites any earlier output
    ''' file for this computer, and nothing reaches disk in final form until the document is closed
    ''' at the end.
    ''' </summary>
    Private Sub PopulateITRPage4()
        ' A separate folder per computer name keeps machines that share the application folder
        ' from writing to the same output path.
        If Not System.IO.Directory.Exists(Application.StartupPath + "\Temp\" + SystemInformation.ComputerName) Then
            System.IO.Directory.CreateDirectory(Application.StartupPath + "\Temp\" + SystemInformation.ComputerName)
        End If

        Dim FormNo As Integer
        Dim reader As PdfReader
        Dim xlocation As Single
        Dim xRowCount As Integer
        Dim XRowIndex As Single
        Dim Val1 As String
        Dim ch As String
        Dim inputPDF, outputPDF, appPath As String

        appPath = Application.StartupPath
        inputPDF = appPath + "\ITR\" + "ITR1_2015.pdf"
        outputPDF = appPath + "\Temp\" + SystemInformation.ComputerName + "\ITR1_2015-4.pdf"

        Dim rect As iTextSharp.text.Rectangle
        reader = New PdfReader(inputPDF)
        ' The new document takes its size and rotation from page 1, while page 4 is the one
        ' copied, so the template's pages 1 and 4 are expected to share a size.
        rect = reader.GetPageSizeWithRotation(1)
        Dim doc As New Document(rect)
        ' FileMode.Create truncates any existing file of the same name.
        Dim fs As New FileStream(outputPDF, FileMode.Create, FileAccess.Write)

        Dim writer As PdfWriter = PdfWriter.GetInstance(doc, fs)
        doc.Open()

        Dim font As BaseFont = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
        Dim cb As PdfContentByte = writer.DirectContent
        Dim page As PdfImportedPage
        ' Page 4 of the template becomes a template object, and drawing it at origin 0,0
        ' reproduces the original page underneath all the text added below.
        page = writer.GetImportedPage(reader, 4)

        cb.AddTemplate(page, 0, 0)

        ' From here on, any statement that raises an error is skipped and the next one runs, so a
        ' failing cell read or string call still lets the method reach the closing calls.
        On Error Resume Next

        cb.SetColorFill(BaseColor.BLACK)
        cb.SetFontAndSize(font, 30)


        ' Everything drawn until EndText belongs to one text object, and each font size change
        ' applies to the ShowTextAligned calls that follow it.
        cb.BeginText()
        cb.SetFontAndSize(font, 30)

        Val1 = txtPAN.Text.ToUpper
        cb.SetCharacterSpacing(0)
        ' Each character goes into its own box. Only indexes 0 to 9 have a Case, so any characters
        ' past the tenth are not drawn. The box spacing alternates between 60 and 50 units to
        ' follow the printed boxes.
        For FormNo = 0 To Val1.Length - 1
            ch = Val1.Substring(FormNo, 1)

            Select Case FormNo
                Case 0
                    cb.ShowTextAligned(3, ch, 935, 2740, 0)
                Case 1
                    cb.ShowTextAligned(3, ch, 995, 2740, 0)
                Case 2
                    cb.ShowTextAligned(3, ch, 1055, 2740, 0)
                Case 3
                    cb.ShowTextAligned(3, ch, 1105, 2740, 0)
                Case 4
                    cb.ShowTextAligned(3, ch, 1165, 2740, 0)
                Case 5
                    cb.ShowTextAligned(3, ch, 1215, 2740, 0)
                Case 6
                    cb.ShowTextAligned(3, ch, 1275, 2740, 0)
                Case 7
                    cb.ShowTextAligned(3, ch, 1335, 2740, 0)
                Case 8
                    cb.ShowTextAligned(3, ch, 1395, 2740, 0)
                Case 9
                    cb.ShowTextAligned(3, ch, 1455, 2740, 0)
            End Select
        Next

        cb.SetFontAndSize(font, 30)

        ' Strings.Left cuts the first name to 18 characters, one for each of the 18 boxes below,
        ' spaced 40 units apart from x 80 to x 760. An empty text box gives a zero-length string,
        ' so the loop does not run.
        Val1 = Strings.Left(txtFirstName.Text.ToUpper, 18)
        cb.SetCharacterSpacing(0)
        For FormNo = 0 To Val1.Length - 1
            ch = Val1.Substring(FormNo, 1)

            Select Case FormNo
                Case 0
                    cb.ShowTextAligned(3, ch, 80, 2620, 0)
                Case 1
                    cb.ShowTextAligned(3, ch, 120, 2620, 0)
                Case 2
                    cb.ShowTextAligned(3, ch, 160, 2620, 0)
                Case 3
                    cb.ShowTextAligned(3, ch, 200, 2620, 0)
                Case 4
                    cb.ShowTextAligned(3, ch, 240, 2620, 0)
                Case 5
                    cb.ShowTextAligned(3, ch, 280, 2620, 0)
                Case 6
                    cb.ShowTextAligned(3, ch, 320, 2620, 0)
                Case 7
                    cb.ShowTextAligned(3, ch, 360, 2620, 0)
                Case 8
                    cb.ShowTextAligned(3, ch, 400, 2620, 0)
                Case 9
                    cb.ShowTextAligned(3, ch, 440, 2620, 0)
                Case 10
                    cb.ShowTextAligned(3, ch, 480, 2620, 0)
                Case 11
                    cb.ShowTextAligned(3, ch, 520, 2620, 0)
                Case 12
                    cb.ShowTextAligned(3, ch, 560, 2620, 0)
                Case 13
                    cb.ShowTextAligned(3, ch, 600, 2620, 0)
                Case 14
                    cb.ShowTextAligned(3, ch, 640, 2620, 0)
                Case 15
                    cb.ShowTextAligned(3, ch, 680, 2620, 0)
                Case 16
                    cb.ShowTextAligned(3, ch, 720, 2620, 0)
                Case 17
                    cb.ShowTextAligned(3, ch, 760, 2620, 0)
            End Select
        Next

        cb.SetFontAndSize(font, 30)

        ' The middle name is cut to 11 characters to fit 11 boxes from x 840 to x 1240, on the
        ' same y as the first name.
        Val1 = Strings.Left(txtMiddleName.Text.ToUpper, 11)
        cb.SetCharacterSpacing(0)
        For FormNo = 0 To Val1.Length - 1
            ch = Val1.Substring(FormNo, 1)

            Select Case FormNo
                Case 0
                    cb.ShowTextAligned(3, ch, 840, 2620, 0)
                Case 1
                    cb.ShowTextAligned(3, ch, 880, 2620, 0)
                Case 2
                    cb.ShowTextAligned(3, ch, 920, 2620, 0)
                Case 3
                    cb.ShowTextAligned(3, ch, 960, 2620, 0)
                Case 4
                    cb.ShowTextAligned(3, ch, 1000, 2620, 0)
                Case 5
                    cb.ShowTextAligned(3, ch, 1040, 2620, 0)
                Case 6
                    cb.ShowTextAligned(3, ch, 1080, 2620, 0)
                Case 7
                    cb.ShowTextAligned(3, ch, 1120, 2620, 0)
                Case 8
                    cb.ShowTextAligned(3, ch, 1160, 2620, 0)
                Case 9
                    cb.ShowTextAligned(3, ch, 1200, 2620, 0)
                Case 10
                    cb.ShowTextAligned(3, ch, 1240, 2620, 0)
            End Select
        Next

        cb.SetFontAndSize(font, 30)

        ' The last name is cut to 15 characters to fit boxes from x 1328 to x 1888, also at y
        ' 2620.
        Val1 = Strings.Left(txtLastName.Text.ToUpper, 15)
        cb.SetCharacterSpacing(0)
        For FormNo = 0 To Val1.Length - 1
            ch = Val1.Substring(FormNo, 1)

            Select Case FormNo
                Case 0
                    cb.ShowTextAligned(3, ch, 1328, 2620, 0)
                Case 1
                    cb.ShowTextAligned(3, ch, 1368, 2620, 0)
                Case 2
                    cb.ShowTextAligned(3, ch, 1408, 2620, 0)
                Case 3
                    cb.ShowTextAligned(3, ch, 1448, 2620, 0)
                Case 4
                    cb.ShowTextAligned(3, ch, 1488, 2620, 0)
                Case 5
                    cb.ShowTextAligned(3, ch, 1528, 2620, 0)
                Case 6
                    cb.ShowTextAligned(3, ch, 1568, 2620, 0)
                Case 7
                    cb.ShowTextAligned(3, ch, 1608, 2620, 0)
                Case 8
                    cb.ShowTextAligned(3, ch, 1648, 2620, 0)
                Case 9
                    cb.ShowTextAligned(3, ch, 1688, 2620, 0)
                Case 10
                    cb.ShowTextAligned(3, ch, 1728, 2620, 0)
                Case 11
                    cb.ShowTextAligned(3, ch, 1768, 2620, 0)
                Case 12
                    cb.ShowTextAligned(3, ch, 1808, 2620, 0)
                Case 13
                    cb.ShowTextAligned(3, ch, 1848, 2620, 0)
                Case 14
                    cb.ShowTextAligned(3, ch, 1888, 2620, 0)
            End Select
        Next

        ' The start value sits one row above the first table row because the loop subtracts the
        ' 89-unit row pitch before drawing: row 3 lands at y 2423 and row 4 at y 2334.
        xlocation = 2421 + 91

        ' Sheet rows 0 to 2 are skipped, and the exit at index 30 caps the output at 27 rows (3 to
        ' 29) even when the sheet has more non-empty rows.
        For XRowIndex = 3 To sprTDS1_Sheet1.NonEmptyRowCount - 1
            If XRowIndex = 30 Then
                Exit For
            End If

            xlocation = xlocation - 89
            cb.SetFontAndSize(font, 30)
            Val1 = CStr(sprTDS1_Sheet1.Cells(XRowIndex, 1).Text.ToUpper)

            cb.SetCharacterSpacing(0)

            ' Column 1 is walked from its last character to its first, but each character is
            ' placed by its own index. The result is left-aligned in ten boxes, and characters
            ' beyond the tenth are not drawn.
            For xRowCount = Val1.Length - 1 To 0 Step -1
                ch = Val1.Substring(xRowCount, 1)

                Select Case xRowCount
                    Case 0
                        cb.ShowTextAligned(3, ch, 170, xlocation, 0)
                    Case 1
                        cb.ShowTextAligned(3, ch, 210, xlocation, 0)
                    Case 2
                        cb.ShowTextAligned(3, ch, 250, xlocation, 0)
                    Case 3
                        cb.ShowTextAligned(3, ch, 290, xlocation, 0)
                    Case 4
                        cb.ShowTextAligned(3, ch, 332, xlocation, 0)
                    Case 5
                        cb.ShowTextAligned(3, ch, 372, xlocation, 0)
                    Case 6
                        cb.ShowTextAligned(3, ch, 412, xlocation, 0)
                    Case 7
                        cb.ShowTextAligned(3, ch, 452, xlocation, 0)
                    Case 8
                        cb.ShowTextAligned(3, ch, 492, xlocation, 0)
                    Case 9
                        cb.ShowTextAligned(3, ch, 540, xlocation, 0)
                End Select

            Next

            ' Column 2 is drawn as whole strings at size 18. Text longer than 35 characters is
            ' split into two lines: the first 35 characters go 20 units above the row's y, and the
            ' rest (Mid from position 36) go 5 units below it.
            If Len(sprTDS1_Sheet1.Cells(XRowIndex, 2).Text) > 35 Then
                cb.SetFontAndSize(font, 18)

                Val1 = Strings.Left(sprTDS1_Sheet1.Cells(XRowIndex, 2).Text.ToUpper, 35)

                cb.ShowTextAligned(3, Val1, 630, xlocation + 20, 0)


                Val1 = Mid(sprTDS1_Sheet1.Cells(XRowIndex, 2).Text.ToUpper, 36)
                cb.ShowTextAligned(3, Val1, 630, xlocation - 5, 0)
            Else
                cb.SetFontAndSize(font, 18)
                Val1 = sprTDS1_Sheet1.Cells(XRowIndex, 2).Text.ToUpper
                cb.ShowTextAligned(3, Val1, 630, xlocation + 20, 0)
            End If

            cb.SetFontAndSize(font, 30)

            ' Val reads the leading number from the cell value, and Round with AwayFromZero turns
            ' 2.5 into 3. The resulting Double is converted to a string implicitly under Option
            ' Strict Off.
            Val1 = Round(Val(sprTDS1_Sheet1.Cells(XRowIndex, 3).Value), MidpointRounding.AwayFromZero)
            cb.SetCharacterSpacing(0)

            For xRowCount = Val1.Length - 1 To 0 Step -1
                ch = Val1.Substring(xRowCount, 1)

                ' Digits are right-aligned in eight boxes using slot = index + 8 - length. For
                ' "1234", the last digit (index 3) goes to slot 7 at x 1489, and the first digit
                ' (index 0) goes to slot 4 at x 1351.
                Select Case (xRowCount + 8 - (Val1.Length))
                    Case 0
                        cb.ShowTextAligned(3, ch, 1175, xlocation, 0)
                    Case 1
                        cb.ShowTextAligned(3, ch, 1217, xlocation, 0)
                    Case 2
                        cb.ShowTextAligned(3, ch, 1263, xlocation, 0)
                    Case 3
                        cb.ShowTextAligned(3, ch, 1305, xlocation, 0)
                    Case 4
                        cb.ShowTextAligned(3, ch, 1351, xlocation, 0)
                    Case 5
                        cb.ShowTextAligned(3, ch, 1393, xlocation, 0)
                    Case 6
                        cb.ShowTextAligned(3, ch, 1447, xlocation, 0)
                    Case 7
                        cb.ShowTextAligned(3, ch, 1489, xlocation, 0)
                    Case Else
                        cb.ShowTextAligned(3, "0", 1489, xlocation, 0)
                End Select
            Next

            cb.SetFontAndSize(font, 30)

            ' Column 4 follows the same rounding and right-aligned slot rule as column 3, using
            ' its own eight boxes from x 1582 to x 1907.
            Val1 = Round(Val(sprTDS1_Sheet1.Cells(XRowIndex, 4).Value), MidpointRounding.AwayFromZero)
            cb.SetCharacterSpacing(0)

            For xRowCount = Val1.Length - 1 To 0 Step -1
                ch = Val1.Substring(xRowCount, 1)

                Select Case (xRowCount + 8 - (Val1.Length))
                    Case 0
                        cb.ShowTextAligned(3, ch, 1582, xlocation, 0)
                    Case 1
                        cb.ShowTextAligned(3, ch, 1630, xlocation, 0)
                    Case 2
                        cb.ShowTextAligned(3, ch, 1675, xlocation, 0)
                    Case 3
                        cb.ShowTextAligned(3, ch, 1723, xlocation, 0)
                    Case 4
                        cb.ShowTextAligned(3, ch, 1767, xlocation, 0)
                    Case 5
                        cb.ShowTextAligned(3, ch, 1815, xlocation, 0)
                    Case 6
                        cb.ShowTextAligned(3, ch, 1859, xlocation, 0)
                    Case 7
                        cb.ShowTextAligned(3, ch, 1907, xlocation, 0)
                    Case Else
                        cb.ShowTextAligned(3, "0", 1907, xlocation, 0)
                End Select
            Next

        Next

        ' The text object opened by BeginText has to be ended before the document is closed.
        cb.EndText()

        ' Closing the document finishes writing the PDF to the file stream. The reader is closed
        ' last because the imported page's content is read from it while the output is being
        ' completed.
        doc.Close()
        fs.Close()
        reader.Close()
    End Sub
End Class
