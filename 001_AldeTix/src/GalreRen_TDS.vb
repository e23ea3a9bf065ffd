' Helpers that move tabular data between a DataTable and an Excel sheet, turn Word tables and
' exported reports into Excel or PDF files, spell a small number in English words, and open a
' browser login with stored credentials. The methods do not call each other, except that
' AmtPartToWords calls itself for the parts of a number. The only shared value they write is
' strWebbrowser, which the login method sets when it is empty. The Excel methods work on a live
' interop workbook, while the Word and PDF work goes through Syncfusion and Crystal Reports
' objects.
Imports System.IO
Imports System.Threading
Imports Microsoft.Office.Interop
Imports Syncfusion.XlsIO
Imports Syncfusion.DocIO.DLS
Imports CrystalDecisions.Shared
Imports Syncfusion.Pdf
Imports Syncfusion.DocToPDFConverter

Partial Module GalreRen_TDS



    ''' <summary>
    ''' Writes every cell of dt as text into a block whose top-left cell is (startRow, startCol).
    ''' For example, 5 rows and 4 columns at row 2, column 3 fill C2:F6. All values go across in a
    ''' single Value2 assignment rather than one call per cell.
    ''' </summary>
    Public Sub ExportCellWise(ws As Excel.Worksheet, dt As DataTable, startRow As Integer, startCol As Integer, xlApp As Excel.Application)
        Try
            ' These switches are made before the empty check, so the Finally block must run on
            ' every exit to restore them, including the early Exit Sub.
            xlApp.ScreenUpdating = False
            xlApp.DisplayAlerts = False
            xlApp.EnableEvents = False
            xlApp.Calculation = Excel.XlCalculation.xlCalculationManual


            Dim nRows As Integer = dt.Rows.Count
            Dim nCols As Integer = dt.Columns.Count
            ' With no rows, the array bounds below would be -1, so nothing is written.
            If nRows = 0 Then Exit Sub

            ' ---- Direct 2D array ----
            Dim v(nRows - 1, nCols - 1) As Object
            For r As Integer = 0 To nRows - 1
                For c As Integer = 0 To nCols - 1
                    If IsDBNull(dt.Rows(r)(c)) Then
                        v(r, c) = ""  ' Blank string for nulls
                    Else
                        v(r, c) = dt.Rows(r)(c).ToString()
                    End If
                Next
            Next

            Dim topLeft As Excel.Range = ws.Cells(startRow, startCol)
            Dim bottomRight As Excel.Range = ws.Cells(startRow + nRows - 1, startCol + nCols - 1)

            Dim targetRange As Excel.Range = ws.Range(topLeft, bottomRight)
            ' The number format is set before the values are written, so Excel keeps each string
            ' as typed instead of turning text such as 03-08-26 into a date.
            targetRange.NumberFormat = "@"   ' text format → avoids date issues like 03-08-26
            targetRange.Value2 = v

        Catch ex As Exception
            ' Errors are reported and swallowed, so the caller cannot tell whether the write
            ' happened.
            MessageBox.Show(ex.Message)

        Finally
            xlApp.ScreenUpdating = True
            xlApp.DisplayAlerts = True
            xlApp.EnableEvents = True
            xlApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
        End Try
    End Sub

    ''' <summary>
    ''' Builds a table of string columns from the header row rightward and from the data rows below
    ''' it. Blank cells become "", and empty rows inside the range are still added.
    ''' </summary>
    Public Function ImportSheetCellWise(ByVal ws As Excel.Worksheet, ByVal headerRow As Integer, ByVal startCol As Integer) As DataTable
        Dim dt As New DataTable()

        ' Determine Last Row (Based on Start Column)
        Dim lastRow As Integer = ws.Cells(ws.Rows.Count, startCol).End(Excel.XlDirection.xlUp).Row

        ' Determine Last Column (Based on Header Row)
        Dim lastCol As Integer = ws.Cells(headerRow, ws.Columns.Count).End(Excel.XlDirection.xlToLeft).Column

        ' Create Columns based on Header Row values.
        For c As Integer = startCol To lastCol
            Dim colName As String = ""
            If ws.Cells(headerRow, c).Value IsNot Nothing Then
                colName = ws.Cells(headerRow, c).Value.ToString().Trim()
            End If

            ' If header is empty, generate a dummy name
            If colName = "" Then
                ' The sheet column number is used, so a blank header in column 4 becomes
                ' "Column4".
                colName = "Column" & c
            End If

            ' Handle duplicates by appending the column index if needed
            If dt.Columns.Contains(colName) Then
                ' A repeated header gets its sheet column number, so a second "Name" in column 6
                ' becomes "Name_6".
                colName = colName & "_" & c
            End If

            dt.Columns.Add(colName)
        Next

        ' Read Data row by row
        For r As Integer = headerRow + 1 To lastRow
            Dim newRow As DataRow = dt.NewRow()
            ' Loop through the same column range
            For c As Integer = startCol To lastCol
                Dim cellValue As Object = ws.Cells(r, c).Value

                ' Find the correct column index in the DataTable to insert into
                ' We assume the DataTable columns match the order of ws columns 'startCol' to 'lastCol'
                ' dt.Columns index starts at 0
                Dim dtColIndex As Integer = c - startCol

                If cellValue IsNot Nothing Then
                    newRow(dtColIndex) = cellValue.ToString()
                Else
                    newRow(dtColIndex) = ""
                End If
            Next
            dt.Rows.Add(newRow)
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Copies every table in every section of the Word file, one under another, onto the first
    ''' sheet of a new workbook. Text, the first paragraph's bold, italic and size, and horizontal
    ''' merges are kept.
    ''' </summary>
    Public Sub ConvertWordToExcel(wordFile As String, excelFile As String)
        ' Load Word document
        Dim wordDoc As New WordDocument(wordFile)

        ' Create Excel file
        Dim excelEngine As New ExcelEngine()
        ' The Finally block closes the Word document and disposes the engine even when reading or
        ' saving fails.
        Try
        Dim excelApp As IApplication = excelEngine.Excel
        excelApp.DefaultVersion = ExcelVersion.Excel2016
        Dim workbook As IWorkbook = excelApp.Workbooks.Create(1)
        Dim sheet As IWorksheet = workbook.Worksheets(0)

        Dim rowIndex As Integer = 1

        ' Loop through sections
        For Each section As WSection In wordDoc.Sections
            ' Loop through tables
            For Each table As WTable In section.Tables
                For r As Integer = 0 To table.Rows.Count - 1
                    Dim colIndex As Integer = 1
                    For c As Integer = 0 To table.Rows(r).Cells.Count - 1
                        Dim cell As WTableCell = table.Rows(r).Cells(c)
                        ' Continuation cells of a horizontal merge are skipped, because their
                        ' columns were already covered by the span of the starting cell.
                        If cell.CellFormat.HorizontalMerge = CellMerge.Continue Then Continue For

                        ' --- Read cell text (paragraphs) ---
                        Dim cellText As String = ""
                        For Each paragraph As WParagraph In cell.Paragraphs
                            cellText += paragraph.Text
                        Next
                        ' The paragraphs are joined with no separator, and line breaks are
                        ' removed, so each cell becomes one line of text.
                        cellText = cellText.Replace(vbCr, "").Replace(vbLf, "")
                        sheet.Range(rowIndex, colIndex).Text = cellText

                        ' --- Copy bold/italic formatting (safe check) ---
                        If cell.Paragraphs.Count > 0 Then
                            Dim para As WParagraph = cell.Paragraphs(0)
                            ' The formatting is taken from the first paragraph's break character
                            ' only, so mixed formatting inside a cell is not copied.
                            sheet.Range(rowIndex, colIndex).CellStyle.Font.Bold = para.BreakCharacterFormat.Bold
                            sheet.Range(rowIndex, colIndex).CellStyle.Font.Italic = para.BreakCharacterFormat.Italic
                            sheet.Range(rowIndex, colIndex).CellStyle.Font.Size = para.BreakCharacterFormat.FontSize
                        End If

                        ' --- Handle merged cells ---
                        If cell.CellFormat.HorizontalMerge = CellMerge.Start Then
                            ' The span counts the starting cell plus each Continue cell that
                            ' directly follows it. For the cells [Start, Continue, Continue,
                            ' plain], the first value fills columns 1 to 3 and the plain cell
                            ' lands in column 4.
                            Dim mergeSpan As Integer = 1
                            For k As Integer = c + 1 To table.Rows(r).Cells.Count - 1
                                Dim nextCell As WTableCell = table.Rows(r).Cells(k)
                                If nextCell.CellFormat.HorizontalMerge = CellMerge.Continue Then
                                    mergeSpan += 1
                                Else
                                    Exit For
                                End If
                            Next
                            If mergeSpan > 1 Then
                                sheet.Range(rowIndex, colIndex, rowIndex, colIndex + mergeSpan - 1).Merge()
                                colIndex += mergeSpan
                            Else
                                colIndex += 1
                            End If
                        Else
                            colIndex += 1
                        End If
                    Next
                    rowIndex += 1
                Next
                ' Each table takes its row count, plus two rows, before the next one starts, which
                ' leaves two blank rows between tables.
                rowIndex += 2 ' Add spacing between tables
            Next
        Next

        ' Save and cleanup
        workbook.SaveAs(excelFile)
        workbook.Close()
        Finally
        wordDoc.Close()
        excelEngine.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the saved login for the current assessee and form 61A, opens the reporting portal in
    ''' an automation browser, and fills the username and password fields. The captcha field is
    ''' given an empty string, so the captcha is still entered by hand.
    ''' </summary>
    Public Sub LoginReportingPortalByChrome()
        Dim strSQLQuery As String
        Dim dtData As DataTable

        Dim strLoginName As String
        Dim strLoginPassword As String

        ' From here on, any failing statement jumps to Err_Handle, which reports the error and
        ' ends the login.
        On Error GoTo Err_Handle

        strSQLQuery = "Select * from TDS_FormLoginDetails where AssesseeNo=" & lnAssesseeNo.ToString & " And FormName='61A'"
        dtData = Connect.GetTable(strSQLQuery)


        strLoginName = ""
        strLoginPassword = ""

        If (dtData.Rows.Count > 0) Then


            For Each dtRow As DataRow In dtData.Rows
                ' If several rows match, each one overwrites the values before it, so the last
                ' row's credentials are used.
                strLoginName = dtRow("AuthorizePAN").ToString
                strLoginPassword = dtRow("LoginPassword").ToString
            Next

        Else
            ShowErrorMessage("Please save login details in form No.61A.")
            Exit Sub
        End If

        Dim Driver As DriverForAutomation
        ' strWebbrowser is module level, so when it is empty this default is kept for later calls
        ' too.
        If strWebbrowser = Nothing Then
            strWebbrowser = "Chrome"
        End If
        Driver = New DriverForAutomation(strWebbrowser)
        Driver.Navigate("https://report.insight.gov.in/reporting-webapp/login")
        ' The fixed pauses give the page time to load before the fields are filled. On a slow
        ' page, the fields may not exist yet, and the error handler then reports it.
        Thread.Sleep(1000)

        Driver.PerformsendKeysById("username", UCase(strLoginName))
        Thread.Sleep(500)
        Driver.PerformsendKeysById("password", strLoginPassword)
        Thread.Sleep(500)
        Driver.PerformsendKeysById("captchaValue", "")
        ' This exit keeps the normal path from falling through into the error handler.
        Exit Sub

Err_Handle:
        ShowErrorMessage("GalreRen TDS - LoginReportingPortalByChrome : " & Err.Description)
    End Sub
    ''' <summary>
    ''' Spells a Byte from 0 to 255 in words by splitting it into its leading digit and the rest,
    ''' then calling itself on the parts. For example, 215 gives "Two Hundred" and then the word for
    ''' 15, "Fifteen". The number 47 gives "Forty Seven", and 100 gives just "Hundred".
    ''' </summary>
    Public Function AmtPartToWords(Amt As Byte) As String
        ' Convert the amount to string
        Dim StrAmt, StrAmtPart, StrAmtWord As String
        Dim ValueType As Byte

        On Error GoTo Err_Handle

        ' Str puts a leading space before a positive number, so Trim is needed for the length to
        ' equal the digit count.
        If Len(Trim(Str(Amt))) = 2 Then
            If Amt = 10 Then AmtPartToWords = "Ten" : Exit Function
            StrAmt = Left(Trim(Str(Amt)), 1)
            StrAmtPart = Right(Trim(Str(Amt)), 1)
            ValueType = 2
        End If

        If Len(Trim(Str(Amt))) = 3 Then
            If Amt = 100 Then AmtPartToWords = "Hundred" : Exit Function
            StrAmt = Left(Trim(Str(Amt)), 1)
            ' The remainder keeps any leading zero. For 205 it is "05", and Val turns it into 5,
            ' so the result is "Two Hundred Five".
            StrAmtPart = Right(Trim(Str(Amt)), 2)
            ValueType = 3
        End If

        ' A value of 0 to 9 never sets ValueType, so it stays 0 and the single-digit words are
        ' used.
        If ValueType < 2 Then
            Select Case Amt
                Case 0 : StrAmtWord = "Zero"
                Case 1 : StrAmtWord = "One"
                Case 2 : StrAmtWord = "Two"
                Case 3 : StrAmtWord = "Three"
                Case 4 : StrAmtWord = "Four"
                Case 5 : StrAmtWord = "Five"
                Case 6 : StrAmtWord = "Six"
                Case 7 : StrAmtWord = "Seven"
                Case 8 : StrAmtWord = "Eight"
                Case 9 : StrAmtWord = "Nine"
            End Select
        Else
            If ValueType = 3 Then
                StrAmtWord = AmtPartToWords(Val(StrAmt)) & " Hundred"
                If Val(StrAmtPart) <> 0 Then StrAmtWord = StrAmtWord & " " & AmtPartToWords(Val(StrAmtPart))
            Else
                Select Case Amt
                    Case 11 : StrAmtWord = "Eleven"
                    Case 12 : StrAmtWord = "Twelve"
                    Case 13 : StrAmtWord = "Thirteen"
                    Case 14 : StrAmtWord = "Fourteen"
                    Case 15 : StrAmtWord = "Fifteen"
                    Case 16 : StrAmtWord = "Sixteen"
                    Case 17 : StrAmtWord = "Seventeen"
                    Case 18 : StrAmtWord = "Eighteen"
                    Case 19 : StrAmtWord = "Nineteen"
                    Case Else
                        Select Case StrAmt
                            Case "2" : StrAmtWord = "Twenty"
                            Case "3" : StrAmtWord = "Thirty"
                            Case "4" : StrAmtWord = "Forty"
                            Case "5" : StrAmtWord = "Fifty"
                            Case "6" : StrAmtWord = "Sixty"
                            Case "7" : StrAmtWord = "Seventy"
                            Case "8" : StrAmtWord = "Eighty"
                            Case "9" : StrAmtWord = "Ninety"
                        End Select
                        ' A round ten such as 40 has remainder "0", so only "Forty" is returned.
                        If StrAmtPart <> 0 Then
                            StrAmtWord = StrAmtWord & " " & AmtPartToWords(Val(StrAmtPart))
                        End If
                End Select
            End If
        End If
        AmtPartToWords = StrAmtWord

Exit_Handle:
        Exit Function

Err_Handle:
        ' On error the message is shown and the function returns whatever value was assigned
        ' before the failure.
        MsgBox("GalreRen TDS - AmtPartToWords : " & Err.Description)
        Resume Exit_Handle
    End Function

    ''' <summary>
    ''' Exports Report.ReportToView as a Word file named strFName.doc in strFilePath, then converts
    ''' it to a PDF with the same base name and deletes the .doc. For example, "Q1" in C:\Out
    ''' produces C:\Out\Q1.pdf.
    ''' </summary>
    Public Sub BulkExportWordtoPdf(strFName As String, strFilePath As String)
        Dim List As New List(Of String)

        If Not Directory.Exists(Application.StartupPath & "\tempfolder") Then
            Directory.CreateDirectory(Application.StartupPath & "\tempfolder")
        End If

        Dim outputPath As String = strFilePath & "\" & strFName & ".doc"
        ' An existing .doc with the same name is removed before the export writes a new one.
        If File.Exists(outputPath) Then
            File.Delete(outputPath)
        End If
        Dim expOpts As CrystalDecisions.Shared.ExportOptions
        Dim diskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions()
        Dim Formatopts As New PdfRtfWordFormatOptions
        diskOpts.DiskFileName = outputPath
        expOpts = Report.ReportToView.ExportOptions
        Dim strpdfPath As String
        With expOpts
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.WordForWindows
            .DestinationOptions = diskOpts
            .FormatOptions = Formatopts
        End With
        ' The format and path are also passed directly to ExportToDisk. They match the options set
        ' above.
        Report.ReportToView.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.WordForWindows, strFilePath & "\" & strFName & ".doc")
        List.Add(outputPath)
        strpdfPath = ""
        For Each item In List
            Dim render As New DocToPDFConverter
            Dim pdfDocument As New PdfDocument

            pdfDocument = render.ConvertToPDF(item)
            ' The PDF name is the .doc path with its extension changed, so any existing PDF at
            ' that path is overwritten by Save.
            strpdfPath = Path.ChangeExtension(item, ".pdf")
            pdfDocument.Save(strpdfPath)
            pdfDocument.Close()
            File.Delete(item)
        Next

    End Sub

End Module
