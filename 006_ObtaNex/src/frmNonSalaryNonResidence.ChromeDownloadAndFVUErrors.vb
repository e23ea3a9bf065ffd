' Automates a web browser to download challan (CIN) data and to pre-fill TDS e-payment forms,
' passes payment and challan data to clsITD for the income tax portal, refreshes PAN verification
' flags for non-resident transactions in bulk, and shows FVU validation errors. Most routines read
' either the active row or every row of sprChallan_Sheet1, together with the financial-year label
' lblFY, so both must be populated first. Each browser routine creates its own DriverForAutomation
' and disposes of it on the way out, and sets strWebbrowser to Chrome when it is empty. The FVU
' routines look under str27APath: a Form 27A PDF there means validation passed, otherwise the
' error HTML file is parsed into sprErrorFile by LoadErrorFromHtml.
Imports System.IO
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports FarPoint.Excel
Imports HtmlAgilityPack
Imports OpenQA.Selenium
Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out a date window from the challan dates, fills the OLTAS TAN query with it and clicks
    ''' download. The driver is disposed of both after the click and in the error handler.
    ''' </summary>
    Private Sub DownLoadCINFileFromChrome()
        On Error GoTo Err1
        If strWebbrowser = "" Then strWebbrowser = "Chrome"
        Dim autoForChrome = New DriverForAutomation(strWebbrowser)
        autoForChrome.Navigate("https://tin.tin.nsdl.com/oltas/index.html")
        Dim i As Integer
        Dim OldDate, CurrentDate, strActualDate As Date
        Dim strTimeforidfx, strForQuarter As String
        Dim intstrActualDateCount As Integer
        ' Every element whose id or name is form4 is submitted before any TAN or date field is
        ' filled.
        For Each elem As IWebElement In autoForChrome.getListofElementsbyIdOrName("form4")
            elem.Submit()
        Next
        OldDate = "01/04/" & Strings.Left(lblFY.Text, 4)
        CurrentDate = Date.Today 'Today Date to set Max Date Auto
        intstrActualDateCount = 1
        ' For Revised returns only rows with text in column 2 count; for other returns any row
        ' counts. In both cases a row is skipped unless column 14 holds a valid date.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(i, 2).Text <> "" Then
                    If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) = True Then
                        strActualDate = CDate(sprChallan_Sheet1.Cells(i, 14).Text).ToString("dd/MM/yyyy")
                        ' On the first dated row the start is reset to one year before today, and
                        ' later rows can only widen the window. Example: a challan dated 18 months
                        ' ago pulls the start back six months further, and a challan dated after
                        ' today pushes the end forward.
                        If intstrActualDateCount = 1 Then OldDate = CurrentDate.AddYears(-1).ToString("dd/MM/yyyy") 'first time load AddYear(-1) 
                        If strActualDate > CurrentDate Then CurrentDate = strActualDate
                        If OldDate > strActualDate Then OldDate = strActualDate
                        intstrActualDateCount += 1
                    End If
                End If
            Else
                If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) = True Then
                    strActualDate = CDate(sprChallan_Sheet1.Cells(i, 14).Text).ToString("dd/MM/yyyy")
                    If intstrActualDateCount = 1 Then OldDate = CurrentDate.AddYears(-1).ToString("dd/MM/yyyy") 'first time load AddYear(-1) 
                    If strActualDate > CurrentDate Then CurrentDate = strActualDate
                    If OldDate > strActualDate Then OldDate = strActualDate
                    intstrActualDateCount += 1
                End If
            End If
        Next
        ' The query window runs from OldDate (one year before CurrentDate when no challan is
        ' dated) to CurrentDate. Both strings are dd/MM/yyyy, so Left 2 is the day, Mid(4, 2) the
        ' month and Right 4 the year.
        strTimeforidfx = If(intstrActualDateCount = 1, CurrentDate.AddYears(-1), OldDate).ToString("dd/MM/yyyy")
        strForQuarter = CurrentDate.ToString("dd/MM/yyyy")
        autoForChrome.PerformsendKeysByName("TAN_NO", frmAssesseeIndex.txtTAN.Text)
        ' Day and year are typed as text, while the month is chosen in a dropdown by its two-digit
        ' value, such as 05.
        autoForChrome.PerformsendKeysByName("TAN_FROM_DT_DD", Strings.Left(strTimeforidfx, 2))
        autoForChrome.PerformsendKeysByName("TAN_FROM_DT_YY", Strings.Right(strTimeforidfx, 4))
        autoForChrome.PerformDropdownselectByValueByName("TAN_FROM_DT_MM", Mid(strTimeforidfx, 4, 2))
        autoForChrome.PerformsendKeysByName("TAN_TO_DT_DD", Strings.Left(strForQuarter, 2))
        autoForChrome.PerformsendKeysByName("TAN_TO_DT_YY", Strings.Right(strForQuarter, 4))
        autoForChrome.PerformDropdownselectByValueByName("TAN_TO_DT_MM", Mid(strForQuarter, 4, 2))
        ' The download is clicked only after both dates and the TAN are set, and the driver is
        ' disposed of straight after.
        autoForChrome.PerformButtonClickByName("DOWLOADFILE")
        autoForChrome.DisposeForDriver(strWebbrowser)
ExitHere:
        Exit Sub
Err1:
        ' If creating the driver itself failed, autoForChrome is Nothing, so only the message is
        ' shown.
        If autoForChrome IsNot Nothing Then autoForChrome.DisposeForDriver(strWebbrowser)
        MsgBox("frmNonSalaryNonResidence- DownLoadCINFileFromChrome() : " & vbNewLine & Err.Description)
        Resume ExitHere
    End Sub
    Private Sub EPaymentChromeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EPaymentChromeToolStripMenuItem.Click
        EpaymentByChrome()
    End Sub
    ''' <summary>
    ''' Pre-fills the challan 281 e-payment form from the active challan row, the address fields and
    ''' the deductor's TAN, email and mobile. Finally disposes of the driver even when a field
    ''' lookup throws.
    ''' </summary>
    Public Sub EpaymentByChrome()
        If strWebbrowser = "" Then strWebbrowser = "Chrome"
        Dim autoForChrome = New DriverForAutomation(strWebbrowser)
        Try
        autoForChrome.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        autoForChrome.PerformScript("sendRequest(281)")
        Dim subpayheadcode As String
        subpayheadcode = ""
        ' Minor head comes from the prefix of column 15: 400 picks 400, and 200 or anything else
        ' picks 200.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("200") Then
            autoForChrome.PerformXPath("//input[@name='MinorHead'][@value='200']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("400") Then
            autoForChrome.PerformXPath("//input[@name='MinorHead'][@value='400']")
        Else
            autoForChrome.PerformXPath("//input[@name='MinorHead'][@value='200']")
        End If
        ' Major head comes from the prefix of column 18: 020 picks 0020, and 021 or anything else
        ' picks 0021.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") Then
            autoForChrome.PerformXPath("//input[@name='MajorHead'][@value='0020']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("021") Then
            autoForChrome.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        Else
            autoForChrome.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        End If
        autoForChrome.PerformsendKeysByName("Add_Line1", txtFlatNo.Text)
        autoForChrome.PerformsendKeysByName("Add_Line2", txtPremise.Text)
        autoForChrome.PerformsendKeysByName("Add_Line3", txtRoad.Text)
        autoForChrome.PerformsendKeysByName("Add_Line4", txtArea.Text)
        autoForChrome.PerformsendKeysByName("Add_Line5", txtCity.Text)
        autoForChrome.PerformsendKeysByName("Add_PIN", txtPIN.Text)
        For Each elem As IWebElement In autoForChrome.getListofElementsbyIdOrName("Add_State")
            autoForChrome.PerformDropdownUsingWebElement(elem, cboState.Text, "Text")
        Next
        For Each elem As IWebElement In autoForChrome.getListofElementsbyIdOrName("AssessYear")
            ' The assessment year text is the last four characters of lblFY, a dash, and the last
            ' two characters plus one. If lblFY ended in 2024, this gives 2024-25.
            autoForChrome.PerformDropdownUsingWebElement(elem, Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 2) + 1), "Text")
        Next
        autoForChrome.PerformsendKeysByName("TAN", frmAssesseeIndex.txtTAN.Text)
        autoForChrome.PerformsendKeysByName("Add_EMAIL", txtEmail.Text)
        autoForChrome.PerformsendKeysByName("Add_MOBILE", frmAssesseeIndex.txtMobile1.Text)
        ' The nature of payment in column 3 is converted by EncodeNatureOfPayment before it is
        ' typed.
        autoForChrome.PerformsendKeysByName("NaturePayment", EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString))
        Finally
            autoForChrome.DisposeForDriver(strWebbrowser)
        End Try
    End Sub
    ''' <summary>
    ''' On Error Resume Next swallows any failure in GenerateZIPFile, so the timer keeps firing and
    ''' tries again on the next tick.
    ''' </summary>
    Private Sub timFVUZip_Tick(sender As Object, e As EventArgs) Handles timFVUZip.Tick
        On Error Resume Next
        GenerateZIPFile()
    End Sub
    ''' <summary>
    ''' Requires a quarter and a return type. Collects the IDs of qualifying transactions, sets each
    ''' one's PANFlag from the PANVerified value in dtPAN, and saves the result.
    ''' </summary>
    Private Sub UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Click
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim strSql As String
        Dim cursorRows() As Integer
        Dim sprView As FarPoint.Win.Spread.HideRowFilter = sprTransDetails_Sheet1.RowFilter
        ' The IDs are taken only from the rows the grid's row filter currently lets through.
        cursorRows = sprView.GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Update PAN Verification Flag for all records in selected criterion for which PAN Verification Flag is N.", vbQuestion + vbYesNo) = vbYes Then
            Dim stringForQ3 As String
            stringForQ3 = ""
            ' When no filtered row list comes back, every non-empty row is scanned instead.
            If cursorRows Is Nothing Then
                For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If cboReturnType.Text = "Revised" Then
                        ' A row qualifies when column 36 is not Y and column 3 holds a real PAN,
                        ' meaning it is not empty, PANINVALID, PANAPPLIED or PANNOTAVBL. Revised
                        ' returns also require column 1 to be Add.
                        If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" And sprTransDetails_Sheet1.Cells(i, 36).Text <> "Y" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "" Then
                            If stringForQ3 = "" Then stringForQ3 = sprTransDetails_Sheet1.Cells(i, 0).Text Else stringForQ3 &= ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If
                    Else
                        If sprTransDetails_Sheet1.Cells(i, 36).Text <> "Y" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "" Then
                            If stringForQ3 = "" Then stringForQ3 = sprTransDetails_Sheet1.Cells(i, 0).Text Else stringForQ3 &= ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If
                    End If
                Next
            Else
                For i As Integer = 0 To cursorRows.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(cursorRows(i), 1).Text = "Add" And sprTransDetails_Sheet1.Cells(cursorRows(i), 36).Text <> "Y" And sprTransDetails_Sheet1.Cells(cursorRows(i), 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(cursorRows(i), 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(cursorRows(i), 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(cursorRows(i), 3).Text <> "" Then
                            If stringForQ3 = "" Then stringForQ3 = sprTransDetails_Sheet1.Cells(cursorRows(i), 0).Text Else stringForQ3 &= ", " & sprTransDetails_Sheet1.Cells(cursorRows(i), 0).Text
                        End If
                    Else
                        If sprTransDetails_Sheet1.Cells(cursorRows(i), 36).Text <> "Y" And sprTransDetails_Sheet1.Cells(cursorRows(i), 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(cursorRows(i), 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(cursorRows(i), 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(cursorRows(i), 3).Text <> "" Then
                            If stringForQ3 = "" Then stringForQ3 = sprTransDetails_Sheet1.Cells(cursorRows(i), 0).Text Else stringForQ3 &= ", " & sprTransDetails_Sheet1.Cells(cursorRows(i), 0).Text
                        End If
                    End If
                Next
            End If

            If stringForQ3 <> "" Then
                ' The IDs are joined straight into the SQL IN list, so the list must be digits
                ' separated by comma and space. For example, 12, 40 passes; if any ID is not
                ' numeric, nothing is queried or updated.
                If Regex.IsMatch(stringForQ3, "^\d+(, \d+)*$") Then
                    LoadDeducteeMaster()
                    Dim strTable As String
                    ' Brackets quote the year-specific table name for the non-MySQL backend and
                    ' backticks quote it for MySQL.
                    If blnIsMySql = False Then
                        strTable = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
                    Else
                        strTable = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
                    End If
                    strSql = "Select Id,PAN,PANFlag From " & strTable & " Where ID In(" & stringForQ3 & ")"
                    Dim dt As New DataTable
                    dt = GetTable(strSql)
                    For i As Integer = 0 To dt.Rows.Count - 1
                        With dt.Rows(i)
                            ' Only PANs found in dtPAN are changed. A PANVerified value of 1 gives
                            ' Y and any other value gives N, while unmatched PANs keep their flag.
                            If dtPAN.Select("PAN='" & .Item("PAN").ToString & "'").Length > 0 Then
                                .Item("PANFLAG") = IIf(Val(dtPAN.Select("PAN='" & .Item("PAN").ToString & "'")(0)("PANVerified").ToString) = 1, "Y", "N")
                            End If
                        End With
                    Next
                    ' The edited rows are written back through the same SELECT, which is why Id is
                    ' part of the column list.
                    UpdateDataSet(strSql, dt)
                End If
            End If
            ' The grid is reloaded and the success message shown whenever the user confirmed, even
            ' if no row qualified.
            LoadAllTransaction(False)
            MsgBox("PAN Verification Flag Updated Successfully.")
        End If
    End Sub
    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        grpHelp.Location = New System.Drawing.Point(462, 46)
        grpHelp.Size = New System.Drawing.Point(624, 550)
        grpHelp.Visible = True
        grpHelp.BringToFront()
    End Sub
    Private Sub EPaymentToIncomeTaxPortalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EPaymentToIncomeTaxPortalToolStripMenuItem.Click
        Dim strNatureOfPayment As String
        strNatureOfPayment = ""
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            strNatureOfPayment = EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString)
        End If
        Dim strstring() As String
        ' The first element is the encoded nature of payment and the next seven are the Val of
        ' columns 4 to 10 of the active challan row, stored as strings.
        strstring = {strNatureOfPayment, Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value),
            Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value),
            Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value),
            Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value),
            Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value),
            Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value),
            Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)}
        Dim objClsITD As New clsITD
        ' Unlike EpaymentByChrome, this adds one to the whole last four characters, so an lblFY
        ' ending in 2024 gives 2024-2025.
        objClsITD.loginITD("281", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, Strings.Right(lblFY.Text, 4) & "-" & (Val(Strings.Right(lblFY.Text, 4)) + 1), strstring)
    End Sub
    Private Sub mnuDownloadChallanFilefromDIT_Click(sender As Object, e As EventArgs) Handles mnuDownloadChallanFilefromDIT.Click
        Dim RET As String()
        Dim objClsITD As New clsITD
        ' The array returned for the NonSalCorpNonRes form type is passed unchanged to the
        ' 26QChallan login.
        RET = objClsITD.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorpNonRes")
        objClsITD.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, RET)
    End Sub
    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        ' Sets column 0 of every non-empty row of sprCustomize_Sheet1 to the checked state of
        ' chkAll.
        For i As Integer = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
            If chkAll.Checked Then
                sprCustomize_Sheet1.Cells(i, 0).Value = True
            Else
                sprCustomize_Sheet1.Cells(i, 0).Value = False
            End If
        Next

    End Sub
    Private Sub picFVUError_Click(sender As Object, e As EventArgs) Handles picFVUError.Click
        On Error GoTo Err1
        Dim strForm27APDF As String
        ' The name is built from the TAN, the quarter text, the first four characters of lblFY and
        ' its last two characters; for an lblFY of 2023-2024 and quarter Q1 the name ends in
        ' _27Q_Q1_202324.pdf.
        strForm27APDF = "27A_" & frmAssesseeIndex.txtTAN.Text & "_27Q_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"
        ' Dir with the Directory attribute also matches ordinary files, so this finds the PDF
        ' itself.
        If Dir(str27APath & strForm27APDF, FileAttribute.Directory) <> "" Then
            MsgBox("No Error as Form 27A File is presents at " & str27APath)
            Exit Sub
        End If
        ' An empty str27APath means no e-TDS file has been generated yet.
        If str27APath <> "" Then
            If Dir(str27APath & strErrorHTMLFileName, FileAttribute.Normal) <> "" Then
                pnlFVUError.Visible = True
                pnlFVUError.BringToFront()
                pnlFVUError.Location = New System.Drawing.Point(100, 38)
                ' The panel is sized first so that the error grid's width can be taken from it.
                pnlFVUError.Size = New System.Drawing.Point(1400, 782)
                sprErrorFile.Width = pnlFVUError.Width - 30
                LoadErrorFromHtml(str27APath & strErrorHTMLFileName)
            Else
                MsgBox("Error File Not found at " & str27APath)
            End If
        Else
            MsgBox("First Generate the e-TDS File then click this button")
        End If
ExitHere:
        Exit Sub
Err1:
        MsgBox("frmNonSalaryNonResidence - picFVUError_Click :" & vbNewLine & Err.Description)
        Resume ExitHere
    End Sub
    ''' <summary>
    ''' Runs after FVU validation. If the Form 27A PDF exists, it clears the error grid, deletes the
    ''' error HTML file and opens the PDF; otherwise it loads the error HTML and calls
    ''' checkFVUError.
    ''' </summary>
    Private Sub FVUErrorValidation()
        On Error GoTo Err1
        Dim strForm27APDF As String
        strForm27APDF = "27A_" & frmAssesseeIndex.txtTAN.Text & "_27Q_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"
        If str27APath <> "" Then
            If Dir(str27APath & strForm27APDF, FileAttribute.Directory) <> "" Then
                sprErrorFile_Sheet1.RowCount = 0
                sprErrorFile_Sheet1.RowCount = 10
                If File.Exists(str27APath & strErrorHTMLFileName) Then
                    ' Deleting the old error file keeps picFVUError_Click from showing errors from
                    ' an earlier run once the return has passed.
                    File.Delete(str27APath & strErrorHTMLFileName)
                End If
                Shell("explorer """ & str27APath & strForm27APDF & """", AppWinStyle.MaximizedFocus)
            Else
                If Dir(str27APath & strErrorHTMLFileName, FileAttribute.Normal) <> "" Then
                    LoadErrorFromHtml(str27APath & strErrorHTMLFileName)
                    ' checkFVUError runs only after the grid has been filled from the error file.
                    checkFVUError()
                End If
            End If
        End If
ExitHere:
        Exit Sub
Err1:
        MsgBox("frmNonSalaryNonResidence - FVUErrorValidation() :" & vbNewLine & Err.Description)
        Resume ExitHere
    End Sub
    ''' <summary>
    ''' Parses the first table in the HTML file into a DataTable, using the first row's cells as
    ''' column names, and binds it to sprErrorFile_Sheet1. If there is no table or header row, or
    ''' two headers share the same text, an exception reaches the caller's error handler.
    ''' </summary>
    Sub LoadErrorFromHtml(filePath As String)
        sprErrorFile_Sheet1.RowCount = 0
        sprErrorFile_Sheet1.RowCount = 10
        ' Load the HTML document
        Dim doc As New HtmlDocument()
        doc.Load(filePath)

        ' Extract the table from the HTML document
        Dim table As HtmlNode = doc.DocumentNode.SelectSingleNode("//table")

        ' Create a new DataTable
        Dim dataTable As New DataTable()

        ' Extract the table headers
        Dim headerNodes As HtmlNodeCollection = table.SelectNodes(".//tr[1]/td")
        ' Each header cell becomes a column named after its trimmed text.
        For Each headerNode As HtmlNode In headerNodes
            ' Add a column to the DataTable for each header
            dataTable.Columns.Add(headerNode.InnerText.Trim())
        Next

        ' Extract the table rows
        Dim rowNodes As HtmlNodeCollection = table.SelectNodes(".//tr[position() > 1]")
        For Each rowNode As HtmlNode In rowNodes
            ' Extract the table cells
            Dim cellNodes As HtmlNodeCollection = rowNode.SelectNodes(".//td")
            ' Rows with no td cells, such as rows made only of th cells, are skipped.
            If cellNodes IsNot Nothing Then
                ' Create a new row in the DataTable
                Dim dataRow As DataRow = dataTable.NewRow()
                ' Cells are stored by position. A row with more cells than there are headers
                ' throws, and a row with fewer leaves the remaining columns empty.
                For j As Integer = 0 To cellNodes.Count - 1
                    ' Set the value of each cell in the DataRow
                    dataRow(j) = cellNodes(j).InnerText.Trim()
                Next

                ' Add the DataRow to the DataTable
                dataTable.Rows.Add(dataRow)
            End If
        Next

        ' The row count is set to match the parsed rows before binding, replacing the 10
        ' placeholder rows set at the start.
        sprErrorFile_Sheet1.RowCount = dataTable.Rows.Count
        sprErrorFile_Sheet1.DataSource = dataTable
        Dim z As Int16
        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            For z = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                ' Each row is made 50 pixels high so that long error messages stay readable.
                sprErrorFile_Sheet1.Rows(z).Height = 50
            Next
        End If
    End Sub

End Class
