' Lets the user review and act on the error report for a generated return, and also holds menu
' handlers that refresh PAN flags and hand challan data to clsITD. picFVUError_Click and
' FVUErrorValidation check for the 27A PDF and the error HTML file under str27APath. When only the
' HTML file exists, LoadErrorFromHtml fills sprErrorFile and checkFVUError reads the error text
' file beside strOutFilePath. checkFVUError marks matching rows in the header button, the challan
' grid and the transaction grid, and sets column 39 of matched transaction rows to "Y".
' btnValidate_Click clears earlier marks and runs the match again, and
' cboFVUError_SelectedIndexChanged shows either the marked rows or all rows.
Imports System.Data.Odbc
Imports System.Math
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports RestSharp
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form
#Region "CorrectionRequest"
    ''' <summary>
    ''' Builds a comma-separated list of transaction IDs from the grid, then updates PANFLAG for
    ''' those rows from dtPAN. Any runtime error goes to L1, which shows the message and resumes at
    ''' L0 to leave.
    ''' </summary>
    Private Sub UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Click
        On Error GoTo L1
        Dim StrSql As String
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", vbInformation)
            Return
        End If

        ' GetIntersectedFilteredInRows gives the row indexes that pass every active column filter,
        ' so only visible rows are taken.
        Dim _filter As FarPoint.Win.Spread.HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim intFilteredIn As Integer() = DirectCast(_filter, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows
        Dim strID As String

        If MsgBox("Do you want to Update PAN Verification Flag for all records in selected criterion for which PAN Verification Flag is N.", vbQuestion + vbYesNo) = vbYes Then
            strID = ""
            If intFilteredIn Is Nothing Then  ' if there is no filter then intFilteredIn array is nothing
                ' A row qualifies when column 32 is not "Y" and column 3 holds a PAN other than
                ' the three placeholder values or blank. For a "Revised" return, column 1 must
                ' also read "Add".
                For I As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If cboReturnType.Text = "Revised" Then
                        If (sprTransDetails_Sheet1.Cells(I, 1).Text = "Add" And sprTransDetails_Sheet1.Cells(I, 32).Text <> "Y" And sprTransDetails_Sheet1.Cells(I, 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(I, 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(I, 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(I, 3).Text <> "") Then
                            If strID = "" Then
                                strID = sprTransDetails_Sheet1.Cells(I, 0).Text
                            Else
                                strID = strID & ", " & sprTransDetails_Sheet1.Cells(I, 0).Text
                            End If
                        End If
                    Else
                        If (sprTransDetails_Sheet1.Cells(I, 32).Text <> "Y" And sprTransDetails_Sheet1.Cells(I, 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(I, 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(I, 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(I, 3).Text <> "") Then
                            If strID = "" Then
                                strID = sprTransDetails_Sheet1.Cells(I, 0).Text
                            Else
                                strID = strID & ", " & sprTransDetails_Sheet1.Cells(I, 0).Text
                            End If
                        End If
                    End If
                Next
            Else
                ' Applies the same rules as the unfiltered loop, but reads grid rows through the
                ' filtered index array.
                For I As Integer = 0 To intFilteredIn.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If (sprTransDetails_Sheet1.Cells(intFilteredIn(I), 1).Text = "Add" And sprTransDetails_Sheet1.Cells(intFilteredIn(I), 32).Text <> "Y" And sprTransDetails_Sheet1.Cells(intFilteredIn(I), 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(intFilteredIn(I), 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(intFilteredIn(I), 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(intFilteredIn(I), 3).Text <> "") Then
                            If strID = "" Then
                                strID = sprTransDetails_Sheet1.Cells(intFilteredIn(I), 0).Text
                            Else
                                strID = strID & ", " & sprTransDetails_Sheet1.Cells(intFilteredIn(I), 0).Text
                            End If
                        End If
                    Else
                        If (sprTransDetails_Sheet1.Cells(intFilteredIn(I), 32).Text <> "Y" And sprTransDetails_Sheet1.Cells(intFilteredIn(I), 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(intFilteredIn(I), 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(intFilteredIn(I), 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(intFilteredIn(I), 3).Text <> "") Then
                            If strID = "" Then
                                strID = sprTransDetails_Sheet1.Cells(intFilteredIn(I), 0).Text
                            Else
                                strID = strID & ", " & sprTransDetails_Sheet1.Cells(intFilteredIn(I), 0).Text
                            End If
                        End If
                    End If
                Next
            End If
            If strID <> "" Then
                ' The ID list is placed straight into the SQL IN clause, so it is used only when
                ' it holds nothing but digits, commas and spaces.
                If strID <> "" AndAlso System.Text.RegularExpressions.Regex.IsMatch(strID, "^[0-9, ]+$") Then
                    LoadDeducteeMaster()
                    Dim strTableName As String
                    ' The table name carries the year text, for example lblFY "2025-2026" gives
                    ' TDS_NonSalaryTCSTransaction_2025-2026. Its hyphen needs quoting: square
                    ' brackets here, and MySQL backticks otherwise.
                    If blnIsMySql = False Then
                        strTableName = "[TDS_NonSalaryTCSTransaction_" & lblFY.Text & "]"
                    Else
                        strTableName = "`TDS_NonSalaryTCSTransaction_" & lblFY.Text & "`"
                    End If

                    StrSql = "Select Id,PAN,PANFlag From " & strTableName & " Where ID In(" & strID & ")"
                    Dim dtTrans As New DataTable
                    dtTrans = GetTable(StrSql)
                    For I As Integer = 0 To dtTrans.Rows.Count - 1
                        Dim drTrans As DataRow = dtTrans.Rows(I)
                        ' A row whose PAN has no match in dtPAN keeps its flag. With a match,
                        ' PANFLAG becomes "Y" when PANVerified is 1 and "N" otherwise.
                        If dtPAN.Select("PAN='" & drTrans("PAN").ToString & "'").Length > 0 Then
                            drTrans("PANFLAG") = IIf(Val(dtPAN.Select("PAN='" & drTrans("PAN").ToString & "'")(0)("PANVerified").ToString) = 1, "Y", "N")
                        End If
                    Next
                    ' The same SELECT text and the edited table go to UpdateDataSet, so the
                    ' updated columns are limited to Id, PAN and PANFlag.
                    Call UpdateDataSet(StrSql, dtTrans)
                End If
            End If
            ' Runs whether or not any ID qualified, so the grid is reloaded in every case after a
            ' Yes answer.
            LoadAllTransaction(False)

            MsgBox("PAN Verification Flag Updated Successfully.")
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : " & "UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    Private Sub picHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHelp.Click
        ' Uses the default form instance, so repeated clicks bring the same window forward.
        frmFunctionKey.Show()
        frmFunctionKey.BringToFront()
    End Sub
#End Region
#Region "FileGenerationEFiling"
    ''' <summary>
    ''' Reads the active challan row. Column 3 is encoded only when it is non-blank. Columns 4 to 10
    ''' go through Val, so a blank cell is sent as "0".
    ''' </summary>
    Private Sub EPaymentToIncomeTaxPortalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EPaymentToIncomeTaxPortalToolStripMenuItem.Click
        Dim StrNOP As String
        StrNOP = ""
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            StrNOP = EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString)
        End If

        Dim Parameters() As String = {StrNOP, Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)}
        Dim clsDIT As New clsITD

        ' The year argument is the assessment year in the form GetAYIndex reads: lblFY
        ' "2025-2026" gives "2026-2027".
        clsDIT.loginITD("281", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, Microsoft.VisualBasic.Strings.Right(lblFY.Text, 4) & "-" & (Val(Microsoft.VisualBasic.Strings.Right(lblFY.Text, 4)) + 1), Parameters)

    End Sub
    Private Sub mnuDownloadChallanFilefromDIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDownloadChallanFilefromDIT.Click
        Dim clsDIT As New clsITD
        ' Here lblFY is passed unchanged. The e-payment handler instead passes the following year
        ' range.
        Dim Parameters() As String = clsDIT.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorpTCS")
        clsDIT.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, Parameters)
    End Sub

#End Region

#Region "FVU ERROR"
    Private Sub picFVUError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picFVUError.Click
        On Error GoTo L1
        Dim fileName As String
        ' With quarter "Q1" and lblFY "2025-2026", the name is 27A_<TAN>_27EQ_Q1_202526.pdf.
        ' str27APath is joined with no separator, so it must end with one.
        fileName = "27A_" & frmAssesseeIndex.txtTAN.Text & "_27EQ_" & cboQuarter.Text & "_" & Microsoft.VisualBasic.Strings.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Strings.Right(lblFY.Text, 2) & ".pdf"
        ' Dir with vbDirectory also matches ordinary files. If the PDF is present, the return is
        ' taken as having no errors and the error file is not opened.
        If Dir(str27APath & fileName, vbDirectory) <> "" Then
            MsgBox("No Error as Form 27A File is presents at " & str27APath)
        ElseIf str27APath <> "" Then

            ' The panel is placed and sized before loading, so the grid width follows the panel
            ' width less 30.
            If Dir(str27APath & strErrorHTMLFileName, vbNormal) <> "" Then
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
L1:
        MsgBox("frmNonSalaryTCS - picFVUError_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    Private Sub FVUErrorValidation()
        On Error GoTo L1
        Dim fileName As String
        ' Builds the same PDF name as picFVUError_Click, so both routines agree on which result
        ' counts as success.
        fileName = "27A_" & frmAssesseeIndex.txtTAN.Text & "_27EQ_" & cboQuarter.Text & "_" & Microsoft.VisualBasic.Strings.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Strings.Right(lblFY.Text, 2) & ".pdf"
        If str27APath <> "" Then
            If Dir(str27APath & fileName, vbDirectory) <> "" Then
                ' Resetting to 0 and then 10 empties the error grid and keeps ten blank rows.
                sprErrorFile_Sheet1.RowCount = 0
                sprErrorFile_Sheet1.RowCount = 10
                ' Deletes the error HTML file on success, so a later run cannot reload errors from
                ' an older validation.
                If File.Exists(str27APath & strErrorHTMLFileName) Then
                    File.Delete(str27APath & strErrorHTMLFileName)
                End If
                Shell("explorer """ & str27APath & fileName & """", AppWinStyle.MaximizedFocus)
            ElseIf Dir(str27APath & strErrorHTMLFileName, vbNormal) <> "" Then
                LoadErrorFromHtml(str27APath & strErrorHTMLFileName)
                checkFVUError()
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("frmNonSalaryTDS - FVUErrorValidation() :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    ' Loading Error from HTML
    Public Sub LoadErrorFromHtml(ByVal filePath As String)
        ' Has no error handler of its own. A missing table or header row raises an exception,
        ' which reaches the On Error handler of the calling routine.
        sprErrorFile_Sheet1.RowCount = 0
        sprErrorFile_Sheet1.RowCount = 10
        ' Load the HTML document
        Dim doc As New HtmlAgilityPack.HtmlDocument()
        doc.Load(filePath)

        ' Find the table node
        Dim tableNode As HtmlAgilityPack.HtmlNode = doc.DocumentNode.SelectSingleNode("//table")

        ' Create a new DataTable to store the data
        Dim dataTable As New DataTable()

        ' Add columns to the DataTable based on the table headers (assuming the first row contains headers)
        Dim headerCells As HtmlAgilityPack.HtmlNodeCollection = tableNode.SelectNodes(".//tr[1]/td")
        ' Header texts become the column names. Each data row must therefore have no more cells
        ' than the first row, or newRow(i) has no column to fill.
        For Each cell As HtmlAgilityPack.HtmlNode In headerCells
            dataTable.Columns.Add(cell.InnerText.Trim())
        Next

        ' Select all the rows in the table, except the header row
        Dim rows As HtmlAgilityPack.HtmlNodeCollection = tableNode.SelectNodes(".//tr[position() > 1]")

        ' Iterate through each row and add data to the DataTable
        For Each row As HtmlAgilityPack.HtmlNode In rows
            Dim cells As HtmlAgilityPack.HtmlNodeCollection = row.SelectNodes(".//td")
            ' Rows with no td cells, such as th-only rows, are skipped.
            If cells IsNot Nothing Then
                Dim newRow As DataRow = dataTable.NewRow()
                For i As Integer = 0 To cells.Count - 1
                    newRow(i) = cells(i).InnerText.Trim()
                Next
                dataTable.Rows.Add(newRow)
            End If
        Next
        ' The grid row count is set from the data before binding, so no blank rows remain from the
        ' reset above.
        sprErrorFile_Sheet1.RowCount = dataTable.Rows.Count

        ' Output the DataTable
        sprErrorFile_Sheet1.DataSource = dataTable

        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            For I As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                ' Each loaded row is set to 50 units high (20 × 2.5), so longer error text wraps
                ' visibly.
                sprErrorFile_Sheet1.Rows(I).Height = 20 * 2.5
            Next
        End If
    End Sub

    Private Sub checkFVUError()
        Dim strErrorFileName As String
        Dim My_File As StreamReader
        Dim Strline As String
        Dim ar_fields(100) As String

        ' The error text file sits next to the .fvu output. Only the extension becomes "txt",
        ' so out\abc.fvu becomes out\abc.txt.
        strErrorFileName = Path.ChangeExtension(strOutFilePath, "txt")
        ' Runs only when error rows are loaded, because every record in the text file is matched
        ' against column 0 of sprErrorFile.
        If strErrorFileName <> "" And sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            My_File = File.OpenText(strErrorFileName)
            Try
            ' DoEvents keeps the form responsive while a long error file is read. The Finally
            ' block closes the reader even if a line fails.
            While Not My_File.EndOfStream
                Application.DoEvents()
                Strline = My_File.ReadLine()
                If Strline <> "" Then
                    ' Fields are split on "^". Field 0 is matched with the error grid's column 0,
                    ' and field 1 picks the record kind. A non-blank line with no "^" has no field
                    ' 1 and raises an error.
                    ar_fields = Split(Strline, "^")
                    Select Case Trim(ar_fields(1))
                        Case "BH" ' Batch Header
                            For I As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If ar_fields(0) = sprErrorFile_Sheet1.Cells(I, 0).Value Then
                                    ' A header match marks only the btnF1 button, not a grid row.
                                    btnF1.BackColor = Color.LightPink
                                End If
                            Next
                            Exit Select
                        Case "CD" ' Challan Details
                            For I As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If ar_fields(0) = sprErrorFile_Sheet1.Cells(I, 0).Value Then
                                    ' Column 4 of the error row is a 1-based challan number. "3"
                                    ' marks challan grid row 2. A blank number marks no row.
                                    Dim K As Int16 = Val(sprErrorFile_Sheet1.Cells(I, 4).Text) - 1
                                    If K >= 0 Then
                                        ' K must be less than the challan grid's row count, so the
                                        ' error row's challan number must exist in that grid.
                                        sprChallan_Sheet1.Rows(K).BackColor = Color.LightPink
                                    End If
                                End If
                            Next
                            Exit Select
                        Case "DD" ' Detail Details
                            For I As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If ar_fields(0) = sprErrorFile_Sheet1.Cells(I, 0).Value Then
                                    ' For a matched record, every transaction row is tested. One
                                    ' error record can therefore mark more than one row.
                                    For J As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                                        Dim dtDeducteeCode As String = ""
                                        Dim dtTransDate As String = ""
                                        ' Dates lose their slashes so they compare with the file's
                                        ' text, for example "15/06/2025" becomes "15062025". A
                                        ' cell that is not a date leaves an empty string, which
                                        ' matches only an empty field.
                                        If IsDate(sprTransDetails_Sheet1.Cells(J, 4).Text) Then dtDeducteeCode = sprTransDetails_Sheet1.Cells(J, 4).Text.Replace("/", "")
                                        If IsDate(sprTransDetails_Sheet1.Cells(J, 5).Text) Then dtTransDate = sprTransDetails_Sheet1.Cells(J, 5).Text.Replace("/", "")
                                        ' A row matches when field 9 equals column 3, field 23
                                        ' equals the reworked column 4, and field 22 equals the
                                        ' reworked column 5.
                                        If ar_fields(9) = sprTransDetails_Sheet1.Cells(J, 3).Text And ar_fields(23) = dtDeducteeCode And ar_fields(22) = dtTransDate Then
                                            sprTransDetails_Sheet1.Rows(J).BackColor = Color.LightPink
                                            ' Column 39 set to "Y" is the mark that
                                            ' btnValidate_Click clears and
                                            ' cboFVUError_SelectedIndexChanged filters on.
                                            sprTransDetails_Sheet1.Cells(J, 39).Text = "Y"
                                        End If
                                    Next
                                End If
                            Next
                    End Select
                End If
            End While
            Finally
                My_File.Close()
            End Try
        End If
    End Sub

    Private Sub btnValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidate.Click
        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            ' Earlier marks are cleared first, so rows that no longer match are not kept in the
            ' filter. Back colours of cleared rows are reset, so corrected rows lose their pink.
            For clearRow As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(clearRow, 39).Text = "Y" Then
                    sprTransDetails_Sheet1.Cells(clearRow, 39).Text = ""
                    ' A cleared row turns white when column 19 is zero or blank, and pale green
                    ' otherwise.
                    sprTransDetails_Sheet1.Rows(clearRow).BackColor = If(Val(sprTransDetails_Sheet1.Cells(clearRow, 19).Text) = 0, Color.White, Color.PaleGreen)
                End If
            Next
            ' Marking runs again against the same error grid, so rows removed with Deleterow are
            ' no longer matched.
            checkFVUError()
            ShowMessage("Error has been marked in respective form.Please check")
        Else
            ' Shown when the error grid has no rows. Earlier marks on the transaction grid are
            ' left in place.
            ShowMessage("Error not found.")
        End If
    End Sub

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' Only hides the panel. The loaded error rows and the row marks stay, for later validation
        ' or filtering.
        pnlFVUError.Visible = False
    End Sub

    Private Sub Deleterow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deleterow.Click
        ' Removes the error row at the active cell, so the next validation no longer marks the
        ' rows it matched.
        sprErrorFile_Sheet1.RemoveRows(sprErrorFile_Sheet1.ActiveRowIndex, 1)
    End Sub


    Private Sub cboFVUError_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFVUError.SelectedIndexChanged
        ' Index 0 shows only rows marked "Y" in column 39, and index 1 shows every non-empty row.
        ' Any other index changes nothing.
        If cboFVUError.SelectedIndex = 0 Then
            For clearRow As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(clearRow, 39).Text = "Y" Then
                    sprTransDetails_Sheet1.Rows(clearRow).Visible = True
                Else
                    sprTransDetails_Sheet1.Rows(clearRow).Visible = False
                End If
            Next
        ElseIf cboFVUError.SelectedIndex = 1 Then
            For clearRow As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                sprTransDetails_Sheet1.Rows(clearRow).Visible = True
            Next
        End If
    End Sub
#End Region
End Class
