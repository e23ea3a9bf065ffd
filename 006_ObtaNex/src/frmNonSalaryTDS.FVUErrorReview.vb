' Handles FVU validation results for the 26Q non-salary return, plus a few menu actions on the
' same form. After the e-TDS file is generated, a Form 27A PDF in str27APath means the file
' passed; otherwise the error HTML report (strErrorHTMLFileName) is loaded into sprErrorFile.
' checkFVUError then compares that report with the generated text file beside strOutFilePath. It
' tints btnF1, challan rows and deductee rows pink, and sets column 42 of deductee rows to "Y",
' the flag that btnValidate and cboFVUError read. LoadErrorFromHtml must fill sprErrorFile before
' checkFVUError runs, because matching is done on the report's column 0. The other handlers start
' the income tax portal login through clsITD, refresh PAN verification flags, and drive ZIP
' generation from a timer.
Imports System.IO
Imports System.Security
Imports ObtaNex.BL
Imports ObtaNex.BO
Imports System.Runtime.InteropServices
Imports ICSharpCode.SharpZipLib.Zip
Imports System.ServiceModel
Imports HtmlAgilityPack
Imports System.Text.RegularExpressions
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the payment details from the active challan row and passes them to the portal login.
    ''' The nature of payment is encoded from column 3, or left empty when that cell is blank.
    ''' </summary>
    Private Sub EPaymentToIncomeTaxPortalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EPaymentToIncomeTaxPortalToolStripMenuItem.Click
        Dim strNatOfPayment As String = ""
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then strNatOfPayment = GalreRen_TDS.EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString())
        ' Val turns blank or non-numeric cells in columns 4 to 10 into 0, so every slot of the
        ' array holds a number as text.
        Dim arrValue() As String = {strNatOfPayment, Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value), Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)}
        Dim objClsITD As New clsITD
        ' The year argument is the assessment year in the form GetAYIndex reads: lblFY
        ' "2025-2026" gives "2026-2027".
        objClsITD.loginITD("281", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, Strings.Right(lblFY.Text, 4) & "-" & (Val(Strings.Right(lblFY.Text, 4)) + 1), arrValue)
    End Sub

    ''' <summary>
    ''' Errors that reach this handler are ignored, so a failing tick shows no dialog and the timer
    ''' keeps firing.
    ''' </summary>
    Private Sub timFVUZip_Tick(sender As Object, e As EventArgs) Handles timFVUZip.Tick
        On Error Resume Next
        GenerateZIPFile()
    End Sub

    ''' <summary>
    ''' Sets PANFlag from the deductee master's PANVerified value for transaction rows not yet
    ''' flagged "Y" in hidden column 31. Rows whose column 3 is blank, PANINVALID, PANAPPLIED or
    ''' PANNOTAVBL are skipped. For a Revised return, only rows with "Add" in column 1 are
    ''' considered.
    ''' </summary>
    Private Sub UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Click
        Dim strSelQry As String
        On Error GoTo L1
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim RowFilter As FarPoint.Win.Spread.HideRowFilter = sprTransDetails_Sheet1.RowFilter
        ' GetIntersectedFilteredInRows returns the rows that pass the active filter. It returns
        ' Nothing when no filter applies, and then every non-empty row is scanned instead.
        Dim intRows() As Integer = RowFilter.GetIntersectedFilteredInRows
        If MsgBox("Do you want to Update PAN Verification Flag for all records in selected criterion for which PAN Verification Flag is N.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
            Dim strID As String = ""
            If intRows Is Nothing Then
                For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If cboReturnType.Text = "Revised" Then
                        'CONDITION ADDED AS PER BUG REPOERT NO.7 
                        'PANVERIFICATIONFLAG IS INVISIBLE COLOUMN 
                        If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" And sprTransDetails_Sheet1.Cells(i, 31).Text <> "Y" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "" Then
                            ' IDs are joined as "12, 15, 20" so they can be placed directly inside
                            ' the In(...) clause.
                            If strID = "" Then
                                strID = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                strID = strID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                        End If
                    Else
                        If sprTransDetails_Sheet1.Cells(i, 31).Text <> "Y" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(i, 3).Text <> "" Then
                            If strID = "" Then
                                strID = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                strID = strID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                        End If
                    End If
                Next
            Else
                For i = 0 To intRows.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        'CONDITION ADDED AS PER BUG REPOERT NO.7 
                        'PANVERIFICATIONFLAG IS INVISIBLE COLOUMN 
                        If sprTransDetails_Sheet1.Cells(intRows(i), 1).Text = "Add" And sprTransDetails_Sheet1.Cells(intRows(i), 31).Text <> "Y" And sprTransDetails_Sheet1.Cells(intRows(i), 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(intRows(i), 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(intRows(i), 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(intRows(i), 3).Text <> "" Then
                            If strID = "" Then
                                strID = sprTransDetails_Sheet1.Cells(intRows(i), 0).Text
                            Else
                                strID = strID & ", " & sprTransDetails_Sheet1.Cells(intRows(i), 0).Text
                            End If
                        End If
                    Else
                        If sprTransDetails_Sheet1.Cells(intRows(i), 31).Text <> "Y" And sprTransDetails_Sheet1.Cells(intRows(i), 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(intRows(i), 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(intRows(i), 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(intRows(i), 3).Text <> "" Then
                            If strID = "" Then
                                strID = sprTransDetails_Sheet1.Cells(intRows(i), 0).Text
                            Else
                                strID = strID & ", " & sprTransDetails_Sheet1.Cells(intRows(i), 0).Text
                            End If
                        End If
                    End If
                Next
            End If

            If strID <> "" Then

                ' The list is used in the query only if it holds nothing but digits, commas and
                ' spaces. Otherwise no row is updated.
                If Regex.IsMatch(strID, "^[0-9, ]+$") Then
                    LoadDeducteeMaster()
                    Dim strTableName As String

                    ' The table name carries the financial year, e.g.
                    ' "TDS_NonSalaryTDSTransaction_2025-2026". The hyphen makes quoting necessary:
                    ' brackets for SQL Server, backticks for MySQL.
                    If blnIsMySql = False Then
                        strTableName = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
                    Else
                        strTableName = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
                    End If
                    Dim tdsNonSalDTTemp As DataTable
                    strSelQry = "Select Id,PAN,PANFlag From " & strTableName & " Where ID In(" & strID & ")"
                    tdsNonSalDTTemp = New DataTable
                    tdsNonSalDTTemp = Connect.GetTable(strSelQry)

                    For i As Integer = 0 To tdsNonSalDTTemp.Rows.Count - 1
                        Dim drNonSal As DataRow
                        drNonSal = tdsNonSalDTTemp.Rows(i)
                        ' A PAN with no entry in dtPAN keeps its current PANFlag. PANVerified
                        ' equal to 1 gives "Y"; any other value gives "N".
                        If dtPAN.Select("PAN='" & drNonSal("PAN").ToString & "'").Length > 0 Then
                            drNonSal("PANFLAG") = IIf(Val(dtPAN.Select("PAN='" & drNonSal("PAN").ToString & "'")(0)("PANVerified").ToString) = 1, "Y", "N")
                        End If
                    Next
                    ' Writes the edited rows back through the same select, so the query must keep
                    ' Id in its column list.
                    Connect.UpdateDataSet(strSelQry, tdsNonSalDTTemp)
                End If
            End If

            ' Reloads the grid so hidden column 31 shows the new flags.
            LoadAllTransaction(False)
            MsgBox("PAN Verification Flag Updated Successfully.", MsgBoxStyle.OkOnly)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' After the message, control resumes at L0 and the handler exits without retrying.
        Resume L0
    End Sub

    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        frmFunctionKey.Show()
        frmFunctionKey.BringToFront()
    End Sub

    Private Sub mnuDownloadChallanFilefromDIT_Click(sender As Object, e As EventArgs) Handles mnuDownloadChallanFilefromDIT.Click
        Dim objClsITD As New clsITD
        ' GetDateFromChallan builds the values from the challan grid for this return type and
        ' year, and they go to the login under "26QChallan".
        Dim arrValue() As String = objClsITD.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorp")
        objClsITD.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, arrValue)
    End Sub

    Private Sub picFVUError_Click(sender As Object, e As EventArgs) Handles picFVUError.Click
        On Error GoTo L1
        Dim strTempPath, dirss() As String
        Dim strZIPFolderName, strZipPath, str27AFile As String
        ' The expected 27A name uses the first four and last two characters of lblFY. For quarter
        ' Q1 and "2025-2026" it ends in "_26Q_Q1_202526.pdf".
        strZIPFolderName = "27A_" & frmAssesseeIndex.txtTAN.Text & "_26Q_" & cboQuarter.Text & "_" & "" & Strings.Left(lblFY.Text, 4) & "" & Strings.Right(lblFY.Text, 2) & ".pdf"
        str27AFile = str27APath & strZIPFolderName
        ' Dir with the Directory attribute also returns normal files, so an existing PDF is found.
        ' When it exists there is nothing to review and the panel stays hidden.
        If Dir(str27AFile, FileAttribute.Directory) <> "" Then
            MsgBox("No Error as Form 27A File is presents at " & str27APath)
            Exit Sub
        End If
        If str27APath <> "" Then
            If Dir(str27APath & strErrorHTMLFileName, FileAttribute.Normal) <> "" Then
                ' The panel is placed at a fixed spot and size, and the error grid is made 30
                ' pixels narrower than the panel.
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
        MsgBox("frmNonSalaryTDS - picFVUError_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' If the 27A PDF exists, clears the error grid, deletes the old error HTML and opens the PDF.
    ''' Otherwise, if the error HTML exists, loads it and marks the errors. Nothing happens while
    ''' str27APath is empty.
    ''' </summary>
    Private Sub FVUErrorValidation()
        On Error GoTo L1
        Dim strZIPFolderName, strZipPath, str27A As String
        strZIPFolderName = "27A_" & frmAssesseeIndex.txtTAN.Text & "_26Q_" & cboQuarter.Text & "_" & "" & Strings.Left(lblFY.Text, 4) & "" & Strings.Right(lblFY.Text, 2) & ".pdf"
        str27A = str27APath & strZIPFolderName
        If str27APath <> "" Then
            If Dir(str27A, FileAttribute.Directory) <> "" Then
                ' Setting RowCount to 0 and then 10 discards the old rows and leaves ten blank
                ' ones.
                sprErrorFile_Sheet1.RowCount = 0
                sprErrorFile_Sheet1.RowCount = 10
                If File.Exists(str27APath & strErrorHTMLFileName) = True Then
                    File.Delete(str27APath & strErrorHTMLFileName)
                End If

                ' The path is wrapped in quotes so folders with spaces reach explorer as one
                ' argument.
                Shell("explorer """ & str27APath & strZIPFolderName & """", AppWinStyle.MaximizedFocus)
            ElseIf Dir(str27APath & strErrorHTMLFileName, FileAttribute.Normal) <> "" Then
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

    ''' <summary>
    ''' Reads only the first table in the HTML. The cells of its first row become column names and
    ''' each later row becomes a data row. Rows with no td cells are skipped. Header texts must be
    ''' distinct, and no data row may have more cells than the header. A shorter row leaves its
    ''' remaining columns empty.
    ''' </summary>
    Public Sub LoadErrorFromHtml(filePath As String)
        sprErrorFile_Sheet1.RowCount = 0
        sprErrorFile_Sheet1.RowCount = 10
        Dim doc As New HtmlAgilityPack.HtmlDocument()
        doc.Load(filePath)
        Dim table As HtmlNode = doc.DocumentNode.SelectSingleNode("//table")
        Dim errorTable As New DataTable()

        ' Extract columns from the first row
        Dim columns As HtmlNodeCollection = table.SelectNodes(".//tr[1]/td")
        For Each column As HtmlNode In columns
            errorTable.Columns.Add(column.InnerText.Trim())
        Next

        ' Extract data from subsequent rows
        Dim rows As HtmlNodeCollection = table.SelectNodes(".//tr[position() > 1]")
        For Each row As HtmlNode In rows
            Dim rowData As HtmlNodeCollection = row.SelectNodes(".//td")
            If rowData IsNot Nothing Then
                Dim errorRow As DataRow = errorTable.NewRow()
                For i As Integer = 0 To rowData.Count - 1
                    errorRow(i) = rowData(i).InnerText.Trim()
                Next
                errorTable.Rows.Add(errorRow)
            End If
        Next
        ' Sizes the grid to the parsed row count before binding it to the table.
        sprErrorFile_Sheet1.RowCount = errorTable.Rows.Count
        sprErrorFile_Sheet1.DataSource = errorTable

        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            For h As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                ' Rows are made 50 pixels tall so longer error descriptions can show.
                sprErrorFile_Sheet1.Rows(h).Height = 50
            Next
        End If

    End Sub

    ''' <summary>
    ''' Reads the generated text file line by line and splits each line on "^". Field 0 is matched
    ''' against column 0 of the error report, and field 1 picks the record type. "BH" marks btnF1,
    ''' "CD" marks one challan row, and "DD" marks deductee rows.
    ''' </summary>
    Private Sub checkFVUError()
        Dim strTxtPath As String
        Dim objRead As System.IO.StreamReader
        ' Split replaces this array, so its size of 100 places no limit on the field count.
        Dim strElements(100) As String

        ' Only the extension is changed, e.g. "C:\out\abc.fvu" becomes "C:\out\abc.txt", so
        ' the text file must sit beside the fvu file under the same name.
        strTxtPath = System.IO.Path.ChangeExtension(strOutFilePath, "txt")

        ' Runs only when a text path exists and the error report has rows. The file must sit
        ' beside the fvu output under the same name.
        If strTxtPath <> "" And sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            objRead = System.IO.File.OpenText(strTxtPath)
            Try
            Do While objRead.EndOfStream = False
                ' DoEvents lets the form repaint while a long file is read.
                Application.DoEvents()
                Dim strRowContents As String = objRead.ReadLine
                If strRowContents <> "" Then
                    strElements = Split(strRowContents, "^")
                    ' Every non-empty line needs at least two fields. "DD" lines need at least 24,
                    ' because fields 22 and 23 are read.
                    Dim StrCode As String = Trim(strElements(1))
                    Select Case StrCode
                        Case "BH"
                            For i As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                ' The report's column 0 value is compared with field 0 as text.
                                ' For example, a report cell of "5" matches the line whose first
                                ' field is "5".
                                If strElements(0) = sprErrorFile_Sheet1.Cells(i, 0).Value Then
                                    btnF1.BackColor = Color.LightPink
                                End If
                            Next

                        Case "CD"
                            Dim intRowNo As Int16
                            For i As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If strElements(0) = sprErrorFile_Sheet1.Cells(i, 0).Value Then
                                    ' Column 4 of the report holds a 1-based challan number, so 3
                                    ' becomes row index 2; a blank cell gives -1, which marks no row.
                                    intRowNo = Val(sprErrorFile_Sheet1.Cells(i, 4).Text) - 1
                                    If intRowNo >= 0 Then
                                        sprChallan_Sheet1.Rows(intRowNo).BackColor = Color.LightPink
                                    End If
                                End If
                            Next
                        Case "DD"
                            For intRowNo As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If strElements(0) = sprErrorFile_Sheet1.Cells(intRowNo, 0).Value Then
                                    For i As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                                        Dim DATE_DEDUCT As String = ""
                                        Dim DATE_DEPOSIT As String = ""
                                        If IsDate(sprTransDetails_Sheet1.Cells(i, 4).Text) Then DATE_DEDUCT = sprTransDetails_Sheet1.Cells(i, 4).Text.Replace("/", "")
                                        If IsDate(sprTransDetails_Sheet1.Cells(i, 5).Text) Then DATE_DEPOSIT = sprTransDetails_Sheet1.Cells(i, 5).Text.Replace("/", "")
                                        ' A deductee row matches when field 9 equals its PAN in
                                        ' column 3, field 23 equals its deduction date, and field
                                        ' 22 equals its deposit date. Dates have their slashes
                                        ' removed, so "15/04/2025" becomes "15042025". A cell that
                                        ' does not parse as a date is compared as blank. Every
                                        ' matching row is marked, not just the first.
                                        If strElements(9) = sprTransDetails_Sheet1.Cells(i, 3).Text And strElements(23) = DATE_DEDUCT And strElements(22) = DATE_DEPOSIT Then
                                            sprTransDetails_Sheet1.Rows(i).BackColor = Color.LightPink
                                            sprTransDetails_Sheet1.Cells(i, 42).Text = "Y"
                                        End If
                                    Next
                                End If
                            Next
                    End Select

                End If
            Loop
            Finally
                ' Closing in Finally releases the file even if a line fails to parse.
                objRead.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears earlier deductee marks before re-running checkFVUError. A cleared row goes back to
    ''' White when column 18 is zero, and to PaleGreen otherwise.
    ''' </summary>
    Private Sub btnValidate_Click(sender As Object, e As EventArgs) Handles btnValidate.Click
        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            For i As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(i, 42).Text = "Y" Then
                    sprTransDetails_Sheet1.Cells(i, 42).Text = ""
                    sprTransDetails_Sheet1.Rows(i).BackColor = If(Val(sprTransDetails_Sheet1.Cells(i, 18).Text) = 0, Color.White, Color.PaleGreen)
                End If
            Next

            checkFVUError()
            GalreRen_TDS.ShowMessage("Error has been marked in respective form.Please check")
        Else
            GalreRen_TDS.ShowMessage("Error not found.")
        End If
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        pnlFVUError.Visible = False
    End Sub
    ''' <summary>
    ''' A row removed here no longer takes part in matching when validation runs again.
    ''' </summary>
    Private Sub Deleterow_Click(sender As Object, e As EventArgs) Handles Deleterow.Click
        sprErrorFile_Sheet1.RemoveRows(sprErrorFile_Sheet1.ActiveRowIndex, 1)
    End Sub

    ''' <summary>
    ''' Index 0 shows only rows flagged "Y" in column 42, and index 1 shows every row. Any other
    ''' index leaves visibility unchanged.
    ''' </summary>
    Private Sub cboFVUError_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFVUError.SelectedIndexChanged
        If cboFVUError.SelectedIndex = 0 Then
            For i As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(i, 42).Text = "Y" Then
                    sprTransDetails_Sheet1.Rows(i).Visible = True
                Else
                    sprTransDetails_Sheet1.Rows(i).Visible = False
                End If
            Next
        ElseIf cboFVUError.SelectedIndex = 1 Then
            For i As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                sprTransDetails_Sheet1.Rows(i).Visible = True
            Next
        End If
    End Sub

End Class
