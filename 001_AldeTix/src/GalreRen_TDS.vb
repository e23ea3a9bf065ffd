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
    ''' Maps a numeric country code, passed as text, to the country name stored for it.
    ''' </summary>
    Public Function DecodeCountryCode(ByVal strCode As String) As String
        ' Static builds the dictionary once, on the first call, and every later call reuses it.
        ' Keys are matched as exact strings, so "07" or " 7" will not find "7".
        Static Countries As New Dictionary(Of String, String) From {
{"1", "AFGHANISTAN"},
{"2", "AKROTIRI"},
{"3", "ALBANIA"},
{"4", "ALGERIA"},
{"5", "AMERICAN SAMOA"},
{"6", "ANDORRA"},
{"7", "ANGOLA"},
{"8", "ANGUILLA"},
{"9", "ANTARCTICA"},
{"10", "ANTIGUA AND BARBUDA"},
{"11", "ARGENTINA"},
{"12", "ARMENIA"},
{"13", "ARUBA"},
{"14", "ASHMORE AND CARTIER ISLANDS"},
{"15", "AUSTRALIA"},
{"16", "AUSTRIA"},
{"17", "AZERBAIJAN"},
{"18", "BAHRAIN"},
{"19", "BAILIWICK OF GUERNSEY"},
{"20", "BAILIWICK OF JERSEY"},
{"21", "BAKER ISLAND"},
{"22", "BANGLADESH"},
{"23", "BARBADOS"},
{"24", "BELARUS"},
{"25", "BELGIUM"},
{"26", "BELIZE"},
{"27", "BENIN PORTO"},
{"28", "BERMUDA"},
{"29", "BHUTAN"},
{"30", "BOLIVIA"},
{"31", "BOSNIAAND HERZEGOVINA"},
{"32", "BOTSWANA"},
{"33", "BOUVET ISLAND"},
{"34", "BRAZIL"},
{"35", "BRITISH INDIAN OCEAN TERRITORY"},
{"36", "BRUNEI"},
{"37", "BULGARIA"},
{"38", "BURKINA FASO"},
{"39", "BURUNDI"},
{"40", "CAMBODIA"},
{"41", "CAMEROON"},
{"42", "CANADA"},
{"43", "CAPE VERDE"},
{"44", "CAYMAN ISLANDS"},
{"45", "CENTRAL AFRICAN REPUBLIC"},
{"46", "CHAD"},
{"47", "CHILE"},
{"48", "CHINA"},
{"49", "CHRISTMAS ISLAND"},
{"50", "CLIPPERTON ISLAND"},
{"51", "COCOS (KEELING) ISLANDS"},
{"52", "COLOMBIA"},
{"53", "COMMONWEALTH OF PUERTO RICO"},
{"54", "COMMONWEALTH OF THE NORTHERN MARIANA ISLANDS"},
{"55", "COMOROS"},
{"56", "CONGO,DEMOCRATIC REPUBLIC OF THE"},
{"57", "CONGO,REPUBLIC OF THE"},
{"58", "COOK ISLANDS"},
{"59", "CORAL SEA ISLANDS"},
{"60", "CORAL SEA ISLANDS TERRITORY"},
{"61", "COSTA RICA"},
{"62", "COTE D'IVOIRE"},
{"63", "CROATIA"},
{"64", "CUBA"},
{"65", "CYPRUS"},
{"66", "CZECH REPUBLIC"},
{"67", "DENMARK"},
{"68", "DEPARTMENTAL COLLECTIVITY OF MAYOTTE"},
{"69", "DHEKELIA"},
{"70", "DJIBOUTI"},
{"71", "DOMINICA"},
{"72", "DOMINICAN REPUBLIC"},
{"73", "EAST TIMOR (TIMORLASTE)"},
{"74", "ECUADOR"},
{"75", "EGYPT"},
{"76", "ELSALVADOR"},
{"77", "EQUATORIAL GUINEA"},
{"78", "ERITREA"},
{"79", "ESTONIA"},
{"80", "ETHIOPIA"},
{"81", "FALKLAND ISLANDS (ISLAS MALVINAS)"},
{"82", "FAROE ISLANDS"},
{"83", "FIJI"},
{"84", "FINLAND"},
{"85", "FRANCE"},
{"86", "FRENCH GUIANA"},
{"87", "FRENCH POLYNESIA"},
{"88", "FRENCH SOUTHERN ISLANDS"},
{"89", "GABON"},
{"90", "GEORGIA"},
{"91", "GERMANY"},
{"92", "GEURNSEY"},
{"93", "GHANA"},
{"94", "GIBRALTAR"},
{"95", "GREECE"},
{"96", "GREENLAND"},
{"97", "GRENADA"},
{"98", "GUADELOUPE"},
{"100", "GUAM"},
{"101", "GUATEMALA"},
{"102", "GUERNSEY"},
{"103", "GUINEA"},
{"104", "GUINEABISSAU"},
{"105", "GUYANA"},
{"106", "HAITI"},
{"107", "HEARD ISLAND AND MCDONALD ISLANDS"},
{"108", "HONDURAS"},
{"109", "HONG KONG"},
{"110", "HOWLAND ISLAND"},
{"111", "HUNGARY"},
{"112", "ICELAND"},
{"113", "INDIA"},
{"114", "INDONESIA"},
{"115", "IRAN"},
{"116", "IRAQ"},
{"117", "IRELAND"},
{"118", "ISLE OF MAN"},
{"119", "ISRAEL"},
{"120", "ITALY"},
{"121", "JAMAICA"},
{"122", "JAN MAYEN"},
{"123", "JAPAN"},
{"124", "JARVIS ISLAND"},
{"125", "JERSEY"},
{"126", "JOHNSTON ATOLL"},
{"127", "JORDAN"},
{"128", "KAZAKHSTAN"},
{"129", "KENYA"},
{"130", "KINGMAN REEF"},
{"131", "KIRIBATI"},
{"132", "KOREA, NORTH"},
{"133", "KOREA, SOUTH"},
{"134", "KOSOVO"},
{"135", "KUWAIT"},
{"136", "KYRGYZSTAN"},
{"137", "LAOS"},
{"138", "LATVIA"},
{"139", "LEBANON"},
{"140", "LESOTHO"},
{"141", "LIBERIA"},
{"142", "LIBYA"},
{"143", "LIECHTENSTEIN"},
{"144", "LITHUANIA"},
{"145", "LUXEMBOURG"},
{"146", "MACAU"},
{"147", "MACEDONIA"},
{"148", "MADAGASCAR"},
{"149", "MALAWI"},
{"150", "MALAYSIA"},
{"151", "MALAYSIA (LABUAN)"},
{"152", "MALDIVES"},
{"153", "MALI"},
{"154", "MALTA"},
{"155", "MARSHALLISLANDS"},
{"156", "MARTINIQUE"},
{"157", "MAURITANIA"},
{"158", "MAURITIUS"},
{"159", "MAYOTTE"},
{"160", "UNITED MEXICAN STATES"},
{"161", "MICRONESIA, FEDERATED STATES OF"},
{"162", "MIDWAY ISLANDS"},
{"163", "MOLDOVA"},
{"164", "MONACO"},
{"165", "MONGOLIA"},
{"166", "MONTENEGRO"},
{"167", "MONTSERRAT"},
{"168", "MOROCCO"},
{"169", "MOZAMBIQUE"},
{"170", "MYANMAR (BURMA)"},
{"171", "NAMIBIA"},
{"172", "NAURU"},
{"173", "NAVASSA ISLAND"},
{"174", "NEPAL"},
{"175", "NETHERLANDS"},
{"176", "NETHERLANDS ANTILLES"},
{"177", "NEW CALEDONIA"},
{"178", "NEWZEALAND"},
{"179", "NICARAGUA"},
{"180", "NIGER"},
{"181", "NIGERIA"},
{"182", "NIUE"},
{"183", "NORFOLK ISLAND"},
{"184", "NORTHERN MARIANA ISLANDS"},
{"185", "NORWAY"},
{"186", "OMAN"},
{"187", "PAKISTAN"},
{"188", "PALAU"},
{"189", "PALMYRA ATOLL"},
{"190", "PANAMA"},
{"191", "PAPUA NEW GUINEA"},
{"192", "PARACEL ISLANDS"},
{"193", "PARAGUAY"},
{"194", "PERU"},
{"195", "PHILIPPINES"},
{"196", "PITCAIRN ISLANDS"},
{"197", "PITCAIRN, HENDERSON, DUCIE, AND OENO ISLANDS"},
{"198", "POLAND"},
{"199", "PORTUGAL"},
{"200", "PUERTO RICO"},
{"201", "QATAR"},
{"202", "REUNION"},
{"203", "ROMANIA"},
{"204", "RUSSIA"},
{"205", "RWANDA"},
{"206", "SAINT BARTHELEMY"},
{"207", "SAINT HELENA"},
{"208", "SAINT KITTS AND NEVIS"},
{"209", "SAINT LUCIA"},
{"210", "SAINT MARTIN"},
{"211", "SAINT PIERRE AND MIQUELON"},
{"212", "SAINT VINCENT AND THE GRENADINES"},
{"213", "SAMOA"},
{"214", "SANMARINO"},
{"215", "SAO TOME AND PRINCIPE"},
{"216", "SAUDI ARABIA"},
{"217", "SENEGAL"},
{"218", "SERBIA"},
{"219", "SEYCHELLES"},
{"220", "SIERRA LEONE"},
{"221", "SINGAPORE"},
{"222", "SLOVAKIA"},
{"223", "SLOVENIA"},
{"224", "SOLOMON ISLANDS"},
{"225", "SOMALIA"},
{"226", "SOUTH AFRICA"},
{"227", "SOUTH GEORGIA AND SOUTH SANDWICH ISLANDS"},
{"228", "SPRATLY ISLANDS"},
{"229", "SPAIN"},
{"230", "SRI LANKA"},
{"231", "ST. VINCENT & GRENADINES"},
{"232", "SUDAN"},
{"233", "SURINAME"},
{"234", "SVALBARD"},
{"235", "SWAZILAND"},
{"236", "SWEDEN"},
{"237", "SWITZERLAND"},
{"238", "SYRIA"},
{"239", "TAIWAN"},
{"240", "TAJIKISTAN"},
{"241", "TANZANIA"},
{"242", "TERRITORIAL COLLECTIVITY OF ST. PIERRE & MIQUELON"},
{"243", "TERRITORY OF AMERICAN SAMOA"},
{"244", "TERRITORY OF ASHMORE AND CARTIER ISLANDS"},
{"245", "TERRITORY OF CHRISTMAS ISLAND"},
{"246", "TERRITORY OF COCOS (KEELING) ISLANDS"},
{"247", "TERRITORY OF GUAM"},
{"248", "TERRITORY OF HEARD ISLAND & MCDONALD ISLANDS"},
{"249", "TERRITORY OF NORFOLK ISLAND"},
{"250", "THAILAND"},
{"251", "THE BAHAMAS"},
{"252", "THE GAMBIA"},
{"253", "TOGO"},
{"254", "TOKELAU"},
{"255", "TONGA"},
{"256", "TRINIDAD AND TOBAGO"},
{"257", "TUNISIA"},
{"258", "TURKEY"},
{"259", "TURKMENISTAN"},
{"260", "TURKS AND CAICOS ISLANDS"},
{"261", "TUVALU"},
{"262", "UGANDA"},
{"263", "UKRAINE"},
{"264", "UNITED ARAB EMIRATES"},
{"265", "UNITED KINGDOM"},
{"266", "UNITED STATES VIRGIN ISLANDS"},
{"267", "UNITED STATES OF AMERICA"},
{"268", "URUGUAY"},
{"269", "UZBEKISTAN"},
{"270", "VANUATU"},
{"271", "VATICAN CITY (HOLYSEE)"},
{"272", "VENEZUELA"},
{"273", "VIETNAM"},
{"274", "VIRGIN ISLANDS, BRITISH"},
{"275", "VIRGIN ISLANDS, U.S."},
{"276", "WAKE ISLAND"},
{"277", "WALLIS AND FUTUNA"},
{"278", "WESTERN SAHARA"},
{"279", "YEMEN"},
{"280", "ZAMBIA"},
{"281", "ZIMBABWE"},
{"282", "COMBODIA"},
{"283", "CONGO"},
{"284", "IVORY COAST"},
{"285", "WEST INDIES"},
{"286", "BRITISH VIRGIN ISLANDS"}}

        ' An unknown code returns an empty string rather than Nothing, so callers can test the
        ' result with = "".
        If Countries.ContainsKey(strCode) Then
            Return Countries(strCode)
        Else
            Return ""
        End If
    End Function

    Public Sub ExportCellWise(ws As Excel.Worksheet, dt As DataTable, startRow As Integer, startCol As Integer, xlApp As Excel.Application)
        Try
            ' Turning off screen updates, alerts, events and recalculation lets the bulk write run
            ' without prompts or repeated recalculation. The Finally block turns them back on even
            ' when Exit Sub leaves early.
            xlApp.ScreenUpdating = False
            xlApp.DisplayAlerts = False
            xlApp.EnableEvents = False
            xlApp.Calculation = Excel.XlCalculation.xlCalculationManual


            Dim nRows As Integer = dt.Rows.Count
            Dim nCols As Integer = dt.Columns.Count
            ' With no rows nothing is written, and the array below would otherwise get an upper
            ' bound of -1.
            If nRows = 0 Then Exit Sub

            ' ---- Direct 2D array ----
            Dim v(nRows - 1, nCols - 1) As Object
            ' Filling one array and assigning it once makes a single interop call instead of one
            ' call per cell.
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
            ' The range must match the array size. With startRow 5, startCol 2 and 3 rows by 4
            ' columns, the range is B5:E7.
            Dim bottomRight As Excel.Range = ws.Cells(startRow + nRows - 1, startCol + nCols - 1)

            Dim targetRange As Excel.Range = ws.Range(topLeft, bottomRight)
            ' The format is set before the values so Excel keeps each string as typed. Numbers are
            ' stored as text too.
            targetRange.NumberFormat = "@"   ' text format → avoids date issues like 03-08-26
            targetRange.Value2 = v

        Catch ex As Exception
            ' Errors are only shown to the user, so the caller gets no sign that the export
            ' failed.
            MessageBox.Show(ex.Message)

        Finally
            ' These settings are always restored to on and automatic, whatever they were before
            ' the call.
            xlApp.ScreenUpdating = True
            xlApp.DisplayAlerts = True
            xlApp.EnableEvents = True
            xlApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
        End Try
    End Sub

    Public Function ImportSheetCellWise(ByVal ws As Excel.Worksheet, ByVal headerRow As Integer, ByVal startCol As Integer) As DataTable
        ' The last row comes from the last non-blank cell in startCol, so rows at the bottom with
        ' that cell blank are not read. The last column comes from the header row, so data to the
        ' right of the last header is ignored.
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
                colName = "Column" & c
            End If

            ' Handle duplicates by appending the column index if needed
            If dt.Columns.Contains(colName) Then
                ' Two "Amount" headers in columns 3 and 5 become "Amount" and "Amount_5".
                colName = colName & "_" & c
            End If

            ' Columns added by name alone are String columns, so every value is read in as text.
            dt.Columns.Add(colName)
        Next

        ' Read Data row by row
        For r As Integer = headerRow + 1 To lastRow
            Dim newRow As DataRow = dt.NewRow()
            ' Loop through the same column range
            For c As Integer = startCol To lastCol
                ' Value rather than Value2 is read, so dates arrive as dates and ToString formats
                ' them in the current culture.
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
            ' Blank rows inside the range are still added, with every field set to "".
            dt.Rows.Add(newRow)
        Next

        Return dt
    End Function

    Public Sub ConvertWordToExcel(wordFile As String, excelFile As String)
        ' Load Word document
        Dim wordDoc As New WordDocument(wordFile)

        ' Create Excel file
        Dim excelEngine As New ExcelEngine()
        Dim excelApp As IApplication = excelEngine.Excel
        excelApp.DefaultVersion = ExcelVersion.Excel2016
        Dim workbook As IWorkbook = excelApp.Workbooks.Create(1)
        Dim sheet As IWorksheet = workbook.Worksheets(0)

        ' Tables from every section are stacked on the one sheet, starting at row 1.
        Dim rowIndex As Integer = 1

        ' Loop through sections
        For Each section As WSection In wordDoc.Sections
            ' Loop through tables
            For Each table As WTable In section.Tables
                For r As Integer = 0 To table.Rows.Count - 1
                    Dim colIndex As Integer = 1
                    For c As Integer = 0 To table.Rows(r).Cells.Count - 1
                        Dim cell As WTableCell = table.Rows(r).Cells(c)

                        ' --- Read cell text (paragraphs) ---
                        Dim cellText As String = ""
                        For Each paragraph As WParagraph In cell.Paragraphs
                            ' Paragraphs are joined with no separator, so "Total" and "Tax" become
                            ' "TotalTax".
                            cellText += paragraph.Text
                        Next
                        cellText = cellText.Replace(vbCr, "").Replace(vbLf, "")
                        sheet.Range(rowIndex, colIndex).Text = cellText

                        ' --- Copy bold/italic formatting (safe check) ---
                        If cell.Paragraphs.Count > 0 Then
                            Dim para As WParagraph = cell.Paragraphs(0)
                            ' The style is taken from the first paragraph's break-character format
                            ' and applied to the whole cell.
                            sheet.Range(rowIndex, colIndex).CellStyle.Font.Bold = para.BreakCharacterFormat.Bold
                            sheet.Range(rowIndex, colIndex).CellStyle.Font.Italic = para.BreakCharacterFormat.Italic
                            sheet.Range(rowIndex, colIndex).CellStyle.Font.Size = para.BreakCharacterFormat.FontSize
                        End If

                        ' --- Handle merged cells ---
                        If cell.CellFormat.HorizontalMerge = CellMerge.Start Then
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
                ' After the last row rowIndex already points one past the table. Adding 2 leaves
                ' two blank rows, so a table ending at row 4 is followed by the next table at row
                ' 7.
                rowIndex += 2 ' Add spacing between tables
            Next
        Next

        ' Save and cleanup
        workbook.SaveAs(excelFile)
        ' The workbook is saved before anything is closed, and the engine is disposed last.
        wordDoc.Close()
        workbook.Close()
        excelEngine.Dispose()
    End Sub
    Public Sub LoginReportingPortalByChrome()
        Dim strSQLQuery As String
        Dim dtData As DataTable

        Dim strLoginName As String
        Dim strLoginPassword As String

        ' From here on, any failing statement is skipped and execution continues with the next
        ' one.
        On Error Resume Next

        ' Login details must already be saved for the current lnAssesseeNo under form 61A.
        strSQLQuery = "Select * from TDS_FormLoginDetails where AssesseeNo=" & lnAssesseeNo.ToString & " And FormName='61A'"
        dtData = Connect.GetTable(strSQLQuery)


        strLoginName = ""
        strLoginPassword = ""

        If (dtData.Rows.Count > 0) Then


            ' If several rows match, the values from the last row are used.
            For Each dtRow As DataRow In dtData.Rows
                strLoginName = dtRow("AuthorizePAN").ToString
                strLoginPassword = dtRow("LoginPassword").ToString
            Next

        Else
            ShowErrorMessage("Please save login details in form No.61A.")
            Exit Sub
        End If

        Dim Driver As DriverForAutomation
        ' In VB an empty string also equals Nothing, so "" falls back to Chrome as well.
        If strWebbrowser = Nothing Then
            strWebbrowser = "Chrome"
        End If
        Driver = New DriverForAutomation(strWebbrowser)
        Driver.Navigate("https://report.insight.gov.in/reporting-webapp/login")
        ' The fixed pauses give the page time to load its fields before keys are sent.
        Thread.Sleep(1000)

        ' The login name is sent in upper case, and the password exactly as stored.
        Driver.PerformsendKeysById("username", UCase(strLoginName))
        Thread.Sleep(500)
        Driver.PerformsendKeysById("password", strLoginPassword)
        Thread.Sleep(500)
        ' No captcha text is sent, and the field is left empty.
        Driver.PerformsendKeysById("captchaValue", "")

    End Sub
    Public Function AmtPartToWords(Amt As Byte) As String
        ' Convert the amount to string
        Dim StrAmt, StrAmtPart, StrAmtWord As String
        Dim ValueType As Byte

        On Error GoTo Err_Handle

        ' Str() puts a leading space before a positive number and Trim removes it, so the length
        ' is the digit count. A Byte holds 0 to 255, so there are at most three digits.
        If Len(Trim(Str(Amt))) = 2 Then
            ' Ten needs its own exit. It is not among the teens cases, and a tens digit of "1" has
            ' no word in the tens table.
            If Amt = 10 Then AmtPartToWords = "Ten" : Exit Function
            StrAmt = Left(Trim(Str(Amt)), 1)
            StrAmtPart = Right(Trim(Str(Amt)), 1)
            ValueType = 2
        End If

        If Len(Trim(Str(Amt))) = 3 Then
            ' For exactly 100 this returns "Hundred" alone, without "One" in front.
            If Amt = 100 Then AmtPartToWords = "Hundred" : Exit Function
            StrAmt = Left(Trim(Str(Amt)), 1)
            StrAmtPart = Right(Trim(Str(Amt)), 2)
            ValueType = 3
        End If

        ' ValueType is still 0 here only for single digits 0 to 9.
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
                ' For 245 this builds AmtPartToWords(2) & " Hundred " & AmtPartToWords(45), which
                ' gives "Two Hundred Forty Five".
                StrAmtWord = AmtPartToWords(Val(StrAmt)) & " Hundred " & AmtPartToWords(Val(StrAmtPart))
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
                        ' The units digit is added only when it is not zero, so 40 gives "Forty"
                        ' and 47 gives "Forty Seven".
                        If StrAmtPart <> 0 Then
                            StrAmtWord = StrAmtWord & " " & AmtPartToWords(Val(StrAmtPart))
                        End If
                End Select
            End If
        End If
        AmtPartToWords = StrAmtWord

Exit_Handle:
        Exit Function

' On an error a message box is shown and the function returns whatever word was assigned so far.
Err_Handle:
        MsgBox("GalreRen TDS - AmtPartToWords : " & Err.Description)
        Resume Exit_Handle
    End Function

    Public Sub BulkExportWordtoPdf(strFName As String, strFilePath As String)
        Dim List As New List(Of String)

        If Not Directory.Exists(Application.StartupPath & "\tempfolder") Then
            Directory.CreateDirectory(Application.StartupPath & "\tempfolder")
        End If

        Dim outputPath As String = strFilePath & "\" & strFName & ".doc"
        ' Any earlier .doc at the target path is deleted first, so the export writes a fresh file.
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
        Report.ReportToView.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.WordForWindows, strFilePath & "\" & strFName & ".doc")
        List.Add(outputPath)
        strpdfPath = ""
        For Each item In List
            Dim render As New DocToPDFConverter
            Dim pdfDocument As New PdfDocument

            pdfDocument = render.ConvertToPDF(item)
            ' C:\Out\Form16.doc gives C:\Out\Form16.pdf.
            strpdfPath = item.Replace(".doc", ".pdf")
            pdfDocument.Save(strpdfPath)
            pdfDocument.Close()
            ' The intermediate .doc is deleted once the PDF is saved, so only the PDF remains.
            File.Delete(item)
        Next

    End Sub

End Module
