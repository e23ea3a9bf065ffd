' Drives tax-portal tasks and reviews return-validation output for this form. DriverForAutomation
' opens a browser, fills portal fields from the challan grid and the form's address controls, and
' is disposed before each of its methods returns. clsITD instead receives login details plus
' values read from the active challan row. The PAN-flag menu collects IDs from the transaction
' grid, re-reads those rows from the year's transaction table, sets PANFlag from the deductee
' master and writes them back. The FVU error path looks for the Form 27A PDF named from TAN,
' quarter and year, and when it is absent parses the error HTML into the error grid.
Imports OpenQA.Selenium
Imports System.IO
Imports System.Web.UI.Design
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalSDK = CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.Office.Interop
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Web.UI.WebControls
Imports Newtonsoft.Json.Linq
Imports System.Net.Security
Imports Newtonsoft.Json
Imports System.Security
Imports System.DirectoryServices

Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the challan-status page, submits the form4 element and fills the TAN with a from/to
    ''' date range taken from the challan grid before clicking download. The driver is disposed on
    ''' success and also in the error handler, so no browser stays open after a failure.
    ''' </summary>
    Private Sub DownLoadCINFileFromChrome()

        On Error GoTo Errghandler
        Dim intRow As Integer
        Dim dtCIN As Date
        Dim dtmin As Date
        Dim dtmax As Date
        Dim cnt As Integer

        If strWebbrowser = "" Then strWebbrowser = "Chrome"
        ' An empty strWebbrowser is set to Chrome first, so the choice of browser persists in that
        ' shared variable for later calls.
        Dim DFA As New DriverForAutomation(strWebbrowser)
        DFA.Navigate("https://tin.tin.nsdl.com/oltas/index.html")

        Dim aElement As IList(Of IWebElement)
        aElement = DFA.getListofElementsbyIdOrName("form4")
        ' Every element found under the id or name form4 is submitted before any field is filled.
        For Each strname In aElement
            strname.Submit()
        Next

        dtmin = "01/04/" & Strings.Left(lblFY.Text, 4)
        ' The range upper bound starts at today and only moves later if a challan date in column
        ' 14 is later than today.
        dtmax = Date.Today
        cnt = 1
        For intRow = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' For a Revised return a row counts only when column 2 is filled; otherwise every row
            ' with a parsable date in column 14 counts.
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(intRow, 2).Text <> "" Then
                    If IsDate(sprChallan_Sheet1.Cells(intRow, 14).Text) = True Then
                        dtCIN = CDate(sprChallan_Sheet1.Cells(intRow, 14).Text)
                        ' On the first dated row the lower bound is reset to one year before the
                        ' current upper bound, and it then moves only to an earlier challan date.
                        ' Example: with today 15/07/2025 and challans dated 10/05/2025 and
                        ' 01/03/2024, the range becomes 01/03/2024 to 15/07/2025.
                        If cnt = 1 Then
                            dtmin = dtmax.AddYears(-1)
                        End If
                        If dtCIN > dtmax Then
                            dtmax = dtCIN
                        End If
                        If dtmin > dtCIN Then
                            dtmin = dtCIN
                        End If
                        ' cnt counts the dated rows plus one, so cnt = 1 after the loop means no
                        ' row supplied a date.
                        cnt = cnt + 1
                    End If
                End If
            Else
                If IsDate(sprChallan_Sheet1.Cells(intRow, 14).Text) = True Then
                    dtCIN = CDate(sprChallan_Sheet1.Cells(intRow, 14).Text)
                    If cnt = 1 Then
                        dtmin = dtmax.AddYears(-1)
                    End If
                    If dtCIN > dtmax Then
                        dtmax = dtCIN
                    End If
                    If dtmin > dtCIN Then
                        dtmin = dtCIN
                    End If
                    cnt = cnt + 1
                End If
            End If
        Next

        Dim strmin, strmax As String
        ' The from-date is dtmin (one year before dtmax when no challan is dated), and dtmax is
        ' today or the latest challan date found. It is written as dd/MM/yyyy, so the left two
        ' characters are the day, Mid(4, 2) is the month and the right four are the year.
        strmin = If(cnt = 1, dtmax.AddYears(-1), dtmin).ToString("dd/MM/yyyy")
        strmax = dtmax.ToString("dd/MM/yyyy")

        DFA.PerformsendKeysByName("TAN_NO", frmAssesseeIndex.txtTAN.Text)
        DFA.PerformsendKeysByName("TAN_FROM_DT_DD", Strings.Left(strmin, 2))
        DFA.PerformsendKeysByName("TAN_FROM_DT_YY", Strings.Right(strmin, 4))
        DFA.PerformDropdownselectByValueByName("TAN_FROM_DT_MM", Mid(strmin, 4, 2))

        DFA.PerformsendKeysByName("TAN_TO_DT_DD", Strings.Left(strmax, 2))
        DFA.PerformsendKeysByName("TAN_TO_DT_YY", Strings.Right(strmax, 4))
        DFA.PerformDropdownselectByValueByName("TAN_TO_DT_MM", Mid(strmax, 4, 2))

        ' The month values are chosen from dropdowns by value, while day and year are typed as
        ' text.
        DFA.PerformButtonClickByName("DOWLOADFILE")

        DFA.DisposeForDriver(strWebbrowser)

L0:
        Exit Sub
Errghandler:
        ' Resume L0 leaves the method after the message, so the error is reported once and not
        ' raised to the caller.
        If DFA IsNot Nothing Then DFA.DisposeForDriver(strWebbrowser)
        MsgBox("frm144_NonSalaryNonResidence- DownLoadCINFileFromChrome() : " & vbCrLf & Err.Description)
        Resume L0
    End Sub
    ''' <summary>
    ''' Passes straight through to EpaymentByChrome, which works on the challan grid's active row.
    ''' </summary>
    Private Sub EPaymentChromeToolStripMenuItem_Click(sender As Object, e As EventArgs)
        EpaymentByChrome()

    End Sub
    ''' <summary>
    ''' Fills the payment page from the active challan row and the deductor address fields. Finally
    ''' disposes the driver even when a step throws, but the exception still reaches the caller
    ''' because nothing catches it.
    ''' </summary>
    Sub EpaymentByChrome()
        If strWebbrowser = "" Then strWebbrowser = "Chrome"
        Dim DFA As New DriverForAutomation(strWebbrowser)
        Try
        DFA.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        DFA.PerformScript("sendRequest(281)")
        Dim strNOP As String = ""


        ' Column 15 chooses the minor head: text starting 400 selects 400, and anything else,
        ' including blank, selects 200.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("200") Then
            DFA.PerformXPath("//input[@name='MinorHead'][@value='200']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("400") Then
            DFA.PerformXPath("//input[@name='MinorHead'][@value='400']")
        Else
            DFA.PerformXPath("//input[@name='MinorHead'][@value='200']")
        End If

        ' Column 18 chooses the major head: 020 selects 0020, and anything else selects 0021.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") Then
            DFA.PerformXPath("//input[@name='MajorHead'][@value='0020']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("021") Then
            DFA.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        Else
            DFA.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        End If

        DFA.PerformsendKeysByName("Add_Line1", txtFlatNo.Text)
        DFA.PerformsendKeysByName("Add_Line2", txtPremise.Text)
        DFA.PerformsendKeysByName("Add_Line3", txtRoad.Text)
        DFA.PerformsendKeysByName("Add_Line4", txtArea.Text)
        DFA.PerformsendKeysByName("Add_Line5", txtCity.Text)
        DFA.PerformsendKeysByName("Add_PIN", txtPIN.Text)

        Dim aElement As IList(Of IWebElement)
        aElement = DFA.getListofElementsbyIdOrName("Add_State")
        For Each strname In aElement
            DFA.PerformDropdownUsingWebElement(strname, cboState.Text, "Text")
        Next

        aElement = DFA.getListofElementsbyIdOrName("AssessYear")
        For Each strname In aElement
            ' The assessment year is built from lblFY: "2024-2025" gives Right 4 = "2025" and
            ' Right 2 = "25", and "25" + 1 converts to 26, producing "2025-26".
            DFA.PerformDropdownUsingWebElement(strname, Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 2) + 1), "Text")
        Next

        DFA.PerformsendKeysByName("TAN", frmAssesseeIndex.txtTAN.Text)
        DFA.PerformsendKeysByName("Add_EMAIL", txtEmail.Text)
        DFA.PerformsendKeysByName("Add_MOBILE", frmAssesseeIndex.txtMobile1.Text)

        ' The nature-of-payment code comes from EncodeNatureOfPayment applied to column 3 of the
        ' active row.
        DFA.PerformsendKeysByName("NaturePayment", EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString))
        Finally
            DFA.DisposeForDriver(strWebbrowser)
        End Try
    End Sub
    Private Sub timFVUZip_Tick(sender As Object, e As EventArgs) Handles timFVUZip.Tick
        ' Errors from GenerateZIPFile are ignored on each tick, so no message is shown.
        On Error Resume Next
        GenerateZIPFile()
    End Sub

    Private Sub UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Click
        ' Both the quarter and the return type must be selected; otherwise nothing is read or
        ' changed.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", vbInformation)
            Exit Sub
        End If

        Dim strSQL As String


        Dim Filter As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        ' The rows left visible by the grid's row filter decide the scope; when this returns
        ' Nothing, every non-empty row is scanned instead.
        Dim selectedRows() As Integer = Filter.GetIntersectedFilteredInRows()
        If MsgBox("Do you want to Update PAN Verification Flag for all records in selected criterion for which PAN Verification Flag is N.", MsgBoxStyle.Question + vbYesNo) = vbYes Then
            Dim strIDNo As String = ""
            If selectedRows Is Nothing Then
                For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If cboReturnType.Text = "Revised" Then
                        ' A row qualifies when column 36 is not Y and column 3 holds a real PAN
                        ' rather than blank or one of the PAN placeholder texts. For Revised
                        ' returns column 1 must also be Add. The qualifying column 0 IDs are
                        ' joined with ", ".
                        If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" And sprTransDetails_Sheet1.Cells(i, 36).Text <> "Y" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANINVALID" And _
                            sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "" Then
                            If strIDNo = "" Then
                                strIDNo = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                strIDNo = strIDNo & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                        End If
                    Else
                        If sprTransDetails_Sheet1.Cells(i, 36).Text <> "Y" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANAPPLIED" And _
                           sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "" Then
                            If strIDNo = "" Then
                                strIDNo = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                strIDNo = strIDNo & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                        End If
                    End If
                Next
            Else
                For i As Integer = 0 To selectedRows.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(selectedRows(i), 1).Text = "Add" And sprTransDetails_Sheet1.Cells(selectedRows(i), 36).Text <> "Y" And sprTransDetails_Sheet1.Cells(selectedRows(i), 3).Text <> "PANINVALID" And _
                            sprTransDetails_Sheet1.Cells(selectedRows(i), 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(selectedRows(i), 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(selectedRows(i), 3).Text <> "" Then
                            If strIDNo = "" Then
                                strIDNo = sprTransDetails_Sheet1.Cells(selectedRows(i), 0).Text
                            Else
                                strIDNo = strIDNo & ", " & sprTransDetails_Sheet1.Cells(selectedRows(i), 0).Text
                            End If
                        End If
                    Else
                        If sprTransDetails_Sheet1.Cells(selectedRows(i), 36).Text <> "Y" And sprTransDetails_Sheet1.Cells(selectedRows(i), 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(selectedRows(i), 3).Text <> "PANAPPLIED" And _
                           sprTransDetails_Sheet1.Cells(selectedRows(i), 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(selectedRows(i), 3).Text <> "" Then
                            If strIDNo = "" Then
                                strIDNo = sprTransDetails_Sheet1.Cells(selectedRows(i), 0).Text
                            Else
                                strIDNo = strIDNo & ", " & sprTransDetails_Sheet1.Cells(selectedRows(i), 0).Text
                            End If
                        End If
                    End If
                Next
            End If
            If strIDNo <> "" Then

                If strIDNo <> "" Then
                    ' LoadDeducteeMaster is called before dtPAN is searched below.
                    LoadDeducteeMaster()
                    Dim strTableName As String
                    ' Only the table-name quoting differs between MySQL (backticks) and the other
                    ' database (square brackets); the year suffix comes from strTaxYear.
                    If blnIsMySql = False Then
                        strTableName = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
                    Else
                        strTableName = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
                    End If
                    ' Each ID is passed through Val and back to text, so the IN list holds only
                    ' numbers: "12, 7x" becomes "12, 7".
                    Dim strSafeIDNo As String = String.Join(", ", strIDNo.Split(","c).Select(Function(strID) CStr(Val(strID))))
                    strSQL = "Select Id,PAN,PANFlag From " & strTableName & " Where ID In(" & strSafeIDNo & ")"
                    Dim DT As New DataTable
                    DT = GetTable(strSQL)
                    For i As Integer = 0 To DT.Rows.Count - 1
                        Dim dr As DataRow = DT.Rows(i)
                        ' A PAN missing from dtPAN leaves that row's PANFLAG unchanged; a match
                        ' sets Y when PANVerified evaluates to 1 and N for any other value.
                        If dtPAN.Select("PAN='" & dr("PAN").ToString & "'").Length > 0 Then
                            dr("PANFLAG") = IIf(Val(dtPAN.Select("PAN='" & dr("PAN").ToString & "'")(0)("PANVerified").ToString) = 1, "Y", "N")
                        End If
                    Next
                    ' The edited table is handed back with the same select text, so only the rows
                    ' read above are written.
                    UpdateDataSet(strSQL, DT)
                End If
            End If
            ' The grid reload and the success message run whenever the user answered Yes,
            ' including when no row qualified.
            LoadAllTransaction(False)
            MsgBox("PAN Verification Flag Updated Successfully.", MsgBoxStyle.OkOnly)
        End If

    End Sub

    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        ' The help group is placed at a fixed position and size and brought in front of the other
        ' controls.
        grpHelp.Location = New Point(462, 46)
        grpHelp.Size = New Point(624, 550)
        grpHelp.Visible = True
        grpHelp.BringToFront()
    End Sub
    Private Sub EPaymentToIncomeTaxPortalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EPaymentToIncomeTaxPortalToolStripMenuItem.Click
        Dim strNOP As String = ""
        ' A blank column 3 leaves the nature-of-payment code empty rather than calling
        ' EncodeNatureOfPayment.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            strNOP = EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString)
        End If
        ' The array has eight slots: slot 0 is the payment code and slots 1–7 take columns 4–10 of
        ' the active row through Val, so a blank or non-numeric cell becomes 0.
        Dim arrValue(7) As String
        arrValue(0) = strNOP
        arrValue(1) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value)
        arrValue(2) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value)
        arrValue(3) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value)
        arrValue(4) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value)
        arrValue(5) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value)
        arrValue(6) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value)
        arrValue(7) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)

        Dim clsITD As New clsITD
        ' The year argument is the assessment year in the form GetAYIndex reads: lblFY
        ' "2025-2026" gives "2026-2027".
        clsITD.loginITD("281", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, Strings.Right(lblFY.Text, 4) & "-" & (Val(Strings.Right(lblFY.Text, 4)) + 1), arrValue)

    End Sub

    Private Sub mnuDownloadChallanFilefromDIT_Click(sender As Object, e As EventArgs) Handles mnuDownloadChallanFilefromDIT.Click
        Dim Clss As New clsITD
        ' The date values come from clsITD.GetDateFromChallan reading the challan grid, and lblFY
        ' is passed unchanged rather than converted to an assessment year.
        Dim arrValue() As String = Clss.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorpNonRes")
        Clss.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, arrValue)
    End Sub

    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged
        ' Column 0 of every non-empty customize row is set to match chkAll, so unticking clears
        ' them all.
        For i As Integer = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
            If chkAll.Checked = True Then
                sprCustomize_Sheet1.Cells(i, 0).Value = True
            Else
                sprCustomize_Sheet1.Cells(i, 0).Value = False
            End If
        Next
    End Sub

    Private Sub picFVUError_Click(sender As Object, e As EventArgs) Handles picFVUError.Click
        On Error GoTo Errhand
        Dim str27A As String
        ' The PDF name joins TAN, form number, quarter and the year's first four and last two
        ' digits: TAN T, quarter Q1 and lblFY "2024-2025" give "T_144_Q1_202425.pdf".
        str27A = frmAssesseeIndex.txtTAN.Text & "_144_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"
        ' The presence of the 27A PDF is treated as a clean validation, so the error file is not
        ' opened at all.
        If Dir(str27APath & str27A, FileAttribute.Directory) <> "" Then
            MsgBox("No Error as Form 27A File is presents at " & str27APath)
            Exit Sub
        End If

        If str27APath <> "" Then
            ' The error panel is sized and shown before loading, and the error grid is sized to
            ' the panel width less 30.
            If Dir(str27APath & strErrorHTMLFileName, FileAttribute.Normal) <> "" Then
                pnlFVUError.Visible = True
                pnlFVUError.BringToFront()
                pnlFVUError.Location = New Point(100, 38)
                pnlFVUError.Size = New Point(1400, 782)
                sprErrorFile.Width = pnlFVUError.Width - 30

                LoadErrorFromHtml(str27APath & strErrorHTMLFileName)
            Else
                MsgBox("Error File Not found at " & str27APath)
            End If
        Else
            MsgBox("First Generate the e-TDS File then click this button")
        End If
L0:
        Exit Sub
Errhand:
        MsgBox("frm144_NonSalaryNonResidence - picFVUError_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub
    ''' <summary>
    ''' Decides the outcome of the last validation run from which file exists: the 27A PDF or the
    ''' error HTML.
    ''' </summary>
    Private Sub FVUErrorValidation()
        On Error GoTo ErrHand
        Dim str27A As String

        str27A = frmAssesseeIndex.txtTAN.Text & "_144_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"

        If str27APath <> "" Then
            If Dir(str27APath & str27A, FileAttribute.Directory) <> "" Then

                ' When the PDF exists, the error grid is cleared to ten blank rows and any old
                ' error HTML is deleted, so an earlier failure's report cannot be shown later.
                sprErrorFile_Sheet1.RowCount = 0
                sprErrorFile_Sheet1.RowCount = 10
                If File.Exists(str27APath & strErrorHTMLFileName) Then
                    File.Delete(str27APath & strErrorHTMLFileName)
                End If
                ' The PDF path is quoted, so paths with spaces reach explorer as one argument.
                Shell("explorer """ & str27APath & str27A & """", AppWinStyle.MaximizedFocus)

            Else
                If Dir(str27APath & strErrorHTMLFileName, FileAttribute.Normal) <> "" Then
                    LoadErrorFromHtml(str27APath & strErrorHTMLFileName)
                    ' checkFVUError runs only after the grid has been filled from the error file.
                    checkFVUError()
                End If
            End If
        End If
L0:
        Exit Sub
ErrHand:
        MsgBox("frm144_NonSalaryNonResidence - FVUErrorValidation() :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Reads the first table in the HTML file into a DataTable and binds it to the error grid. It
    ''' has no error handler, so a failure while parsing reaches the calling method's handler.
    ''' </summary>
    Sub LoadErrorFromHtml(filePath As String)

        ' Resetting the row count to 0 and then 10 drops any earlier rows before the new data is
        ' bound.
        sprErrorFile_Sheet1.RowCount = 0
        sprErrorFile_Sheet1.RowCount = 10

        Dim htmlDoc As New HtmlAgilityPack.HtmlDocument()
        htmlDoc.Load(filePath)

        Dim tableNode = htmlDoc.DocumentNode.SelectSingleNode("//table")
        Dim tblError As New DataTable()

        ' Add DataTable columns
        Dim headerNodes = tableNode.SelectNodes(".//tr[1]/td")
        ' The cells of the first table row become the column names, in order. Two header cells
        ' with the same text would make Columns.Add throw.
        For Each headerNode As HtmlAgilityPack.HtmlNode In headerNodes
            tblError.Columns.Add(headerNode.InnerText.Trim())
        Next

        ' Add DataTable rows
        Dim rowNodes = tableNode.SelectNodes(".//tr[position() > 1]")
        For Each rowNode As HtmlAgilityPack.HtmlNode In rowNodes
            Dim cellNodes = rowNode.SelectNodes(".//td")
            ' SelectNodes returns Nothing when no td matches, so rows without data cells, such as
            ' th-only rows, are skipped.
            If cellNodes IsNot Nothing Then
                Dim rowError As DataRow = tblError.NewRow()
                For i As Integer = 0 To cellNodes.Count - 1
                    ' Cells are stored by position, so a row with more cells than the header row
                    ' throws, and a row with fewer cells leaves the rest empty.
                    rowError(i) = cellNodes(i).InnerText.Trim()
                Next
                tblError.Rows.Add(rowError)
            End If
        Next

        sprErrorFile_Sheet1.RowCount = tblError.Rows.Count
        sprErrorFile_Sheet1.DataSource = tblError
        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            ' Every filled row is given height 50.
            For intRow As Short = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                sprErrorFile_Sheet1.Rows(intRow).Height = 50
            Next
        End If
    End Sub

End Class
