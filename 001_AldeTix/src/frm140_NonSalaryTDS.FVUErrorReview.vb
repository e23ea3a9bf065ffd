' Reviews the validation errors for a non-salary TDS return, and also handles PAN verification
' flag refresh, challan download login, a select-all checkbox and Enter/Tab movement in the entry
' grid. In the error review, picFVUError_Click and FVUErrorValidation first look for the Form 27A
' PDF under str27APath and treat its presence as a clean run. Otherwise LoadErrorFromHtml fills
' sprErrorFile from the error HTML, and checkFVUError matches those rows against the .txt named
' after strOutFilePath. checkFVUError colours the header button, challan rows or transaction rows
' and writes "Y" into transaction column 40. btnValidate and cboFVUError then reuse that column 40
' mark.
#Region "PreRequired Namespaces List"

Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports RestSharp 'Prerequisite = Go to Project > Manage NuGet Packages in VS and install RestSharp, Newtonsoft.json package.
Imports HtmlAgilityPack
Imports System.Runtime.Serialization.Json

#End Region

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

#Region "Declare all global level variables"

#End Region

#Region "Timer for FVU Zip"
    ''' <summary>
    ''' Any error raised inside GenerateZIPFile is swallowed by On Error Resume Next, so a failed
    ''' attempt just ends this tick and the timer fires again on the next interval.
    ''' </summary>
    Private Sub timFVUZip_Tick(sender As System.Object, e As System.EventArgs) Handles timFVUZip.Tick
        On Error Resume Next
        GenerateZIPFile()
    End Sub
#End Region

#Region "PAN Verification Flag Update For Particular Transaction"
    ''' <summary>
    ''' Gathers the column 0 IDs of qualifying grid rows and reads Id, PAN and PANFlag for them from
    ''' the tax-year transaction table. It sets PANFlag from dtPAN's PANVerified value after
    ''' LoadDeducteeMaster, then writes the table back through UpdateDataSet with the same select
    ''' text.
    ''' </summary>
    Private Sub UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Click

        Dim strSelect As String
        Dim sprView As FarPoint.Win.Spread.HideRowFilter
        Dim intViewRowCount() As Integer

        ' Both combos must be chosen, because the Revised/other branch below depends on the return
        ' type text.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' GetIntersectedFilteredInRows gives the sheet row indexes that pass the current row
        ' filter; the code treats Nothing as no filter and scans every non-empty row instead.
        sprView = sprTransDetails_Sheet1.RowFilter
        intViewRowCount = CType(sprView, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()
        If MsgBox("Do you want to Update PAN Verification Flag for all records in selected criterion for which PAN Verification Flag is N.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim intIDs As String = ""

            If intViewRowCount Is Nothing Then
                For iCtr As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                    ' For Revised returns only rows whose column 1 reads "Add" qualify. Every
                    ' branch also needs column 31 not "Y" and column 3 to hold a PAN other than
                    ' empty, PANINVALID, PANAPPLIED or PANNOTAVBL.
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(iCtr, 1).Text = "Add" And sprTransDetails_Sheet1.Cells(iCtr, 31).Text <> "Y" And sprTransDetails_Sheet1.Cells(iCtr, 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(iCtr, 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(iCtr, 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(iCtr, 3).Text <> "" Then
                            If intIDs = "" Then
                                intIDs = sprTransDetails_Sheet1.Cells(iCtr, 0).Text
                            Else
                                intIDs = intIDs & ", " & sprTransDetails_Sheet1.Cells(iCtr, 0).Text
                            End If
                        End If
                    Else
                        If sprTransDetails_Sheet1.Cells(iCtr, 31).Text <> "Y" And sprTransDetails_Sheet1.Cells(iCtr, 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(iCtr, 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(iCtr, 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(iCtr, 3).Text <> "" Then
                            If intIDs = "" Then
                                intIDs = sprTransDetails_Sheet1.Cells(iCtr, 0).Text
                            Else
                                intIDs = intIDs & ", " & sprTransDetails_Sheet1.Cells(iCtr, 0).Text
                            End If
                        End If
                    End If

                Next
            Else
                ' Same tests as above, but applied through the filtered index list, so rows hidden
                ' by the filter are never collected.
                For iCtr As Integer = 0 To intViewRowCount.Length - 1

                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 1).Text = "Add" And sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 31).Text <> "Y" And sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 3).Text <> "" Then
                            If intIDs = "" Then
                                intIDs = sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 0).Text
                            Else
                                intIDs = intIDs & ", " & sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 0).Text
                            End If
                        End If
                    Else
                        If sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 31).Text <> "Y" And sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 3).Text <> "" Then
                            If intIDs = "" Then
                                intIDs = sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 0).Text
                            Else
                                intIDs = intIDs & ", " & sprTransDetails_Sheet1.Cells(intViewRowCount(iCtr), 0).Text
                            End If
                        End If
                    End If
                Next
            End If

            If intIDs <> "" Then
                If intIDs <> "" Then
                    Dim strTblName As String
                    LoadDeducteeMaster()
                    ' The table name carries the tax year and is quoted with brackets or backticks
                    ' depending on blnIsMySql.
                    If Not blnIsMySql Then
                        strTblName = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
                    Else
                        strTblName = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
                    End If
                    Dim strSafeIDs As String = ""
                    Dim lngID As Long
                    ' Each collected ID is re-parsed as a Long and only numeric ones go into the
                    ' IN list. For example "12, 7A, 30" becomes "12, 30", so cell text never
                    ' reaches the SQL unparsed.
                    For Each strID As String In Split(intIDs, ", ")
                        If Long.TryParse(strID, lngID) Then
                            If strSafeIDs = "" Then
                                strSafeIDs = lngID.ToString
                            Else
                                strSafeIDs = strSafeIDs & ", " & lngID.ToString
                            End If
                        End If
                    Next
                    strSelect = "Select Id,PAN,PANFlag From " & strTblName & " Where ID In(" & strSafeIDs & ")"
                    Dim dt As DataTable = New DataTable
                    dt = GetTable(strSelect)

                    Dim dr As DataRow
                    For iCtr As Integer = 0 To dt.Rows.Count - 1
                        dr = dt.Rows(iCtr)
                        ' Quotes in the PAN are doubled for the DataTable.Select filter. PANs
                        ' absent from dtPAN keep their stored flag. Otherwise Val of PANVerified
                        ' equal to 1 gives "Y" and anything else, such as "0" or empty, gives "N".
                        If dtPAN.Select("PAN='" & Replace(dr("PAN").ToString, "'", "''") & "'").Length > 0 Then
                            dr("PANFLAG") = IIf(Val(dtPAN.Select("PAN='" & Replace(dr("PAN").ToString, "'", "''") & "'")(0)("PANVerified").ToString) = 1, "Y", "N")
                        End If
                    Next
                    ' The changed DataTable is handed back with the select that produced it.
                    UpdateDataSet(strSelect, dt)
                End If
            End If
            ' The grid is reloaded and the success message shown even when no row qualified and
            ' nothing was written.
            LoadAllTransaction(False)
            MsgBox("PAN Verification Flag Updated Successfully.")
        End If
    End Sub
#End Region

#Region "Open Function Key List"
    Private Sub picHelp_Click(sender As System.Object, e As System.EventArgs) Handles picHelp.Click
        frmFunctionKey.Show()
        frmFunctionKey.BringToFront()
    End Sub
#End Region

#Region "Open the webpage on clicking Download Challan File from DIT"
    Private Sub mnuDownloadChallanFilefromDIT_Click(sender As System.Object, e As System.EventArgs) Handles mnuDownloadChallanFilefromDIT.Click
        ' GetDateFromChallan pulls values from the challan sheet for this return type and year.
        ' loginITD then receives them with the TAN and e-filing password taken from
        ' frmAssesseeIndex.
        Dim oITD As New clsITD
        Dim arrValue() As String
        arrValue = oITD.GetDateFromChallan(sprChallan_Sheet1, Me.cboReturnType.Text, lblFY.Text, "NonSalCorp")
        oITD.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, arrValue)
    End Sub
#End Region

#Region "FVU Error Functionality in grid"
    Private Sub picFVUError_Click(sender As System.Object, e As System.EventArgs) Handles picFVUError.Click
        ' The expected PDF name is TAN, "_140_", quarter text, "_" and then the first four plus
        ' last two characters of lblFY. For instance lblFY "abcd-ef" with quarter "Q2" ends in
        ' "_Q2_abcdef.pdf".
        Dim strFile27APath As String = frmAssesseeIndex.txtTAN.Text & "_140_" & cboQuarter.Text & "_" & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & ".pdf"
        ' Dir with vbDirectory also matches ordinary files, so an existing PDF is found here and
        ' the review stops before any error file is read.
        If Dir(str27APath & strFile27APath, vbDirectory) <> "" Then
            MsgBox("No Error as Form 27A File is presents at " & str27APath)
            Exit Sub
        End If

        ' An empty str27APath is taken to mean no e-TDS output has been generated yet in this
        ' session.
        If str27APath <> "" Then
            If Dir(str27APath & strErrorHTMLFileName, vbNormal) <> "" Then
                pnlFVUError.Visible = True
                pnlFVUError.BringToFront()
                ' The panel is placed and sized at fixed pixels, and the error grid is kept 30 px
                ' narrower than the panel.
                pnlFVUError.Location = New System.Drawing.Point(100, 38)
                pnlFVUError.Size = New Point(1400, 782)
                sprErrorFile.Width = pnlFVUError.Width - 30
                LoadErrorFromHtml(str27APath & strErrorHTMLFileName)
            Else
                MsgBox("Error File Not found at " & str27APath)
            End If
        Else
            MsgBox("First Generate the e-TDS File then click this button")
        End If

    End Sub

    ''' <summary>
    ''' If the 27A PDF exists, old error rows are cleared, any leftover error HTML is deleted and
    ''' the PDF is opened through explorer. Otherwise an existing error HTML is loaded and matched
    ''' straight away by checkFVUError.
    ''' </summary>
    Private Sub FVUErrorValidation()
        Dim strFile27APath As String = frmAssesseeIndex.txtTAN.Text & "_140_" & cboQuarter.Text & "_" & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & ".pdf"

        If str27APath <> "" Then
            If Dir(str27APath & strFile27APath, vbDirectory) <> "" Then
                ' Dropping RowCount to 0 before setting 10 discards previous rows, leaving ten
                ' blank ones.
                sprErrorFile_Sheet1.RowCount = 0
                sprErrorFile_Sheet1.RowCount = 10
                If System.IO.File.Exists(str27APath & strErrorHTMLFileName) = True Then
                    System.IO.File.Delete(str27APath & strErrorHTMLFileName)
                End If
                Shell("explorer """ & str27APath & strFile27APath & """", AppWinStyle.MaximizedFocus)
            Else
                If Dir(str27APath & strErrorHTMLFileName, vbNormal) <> "" Then
                    LoadErrorFromHtml(str27APath & strErrorHTMLFileName)
                    checkFVUError()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the first table element of the file is used. Cells of its first row become DataTable
    ''' column names, and every later row with td cells becomes one data row in cell order. Rows
    ''' with no td cells are skipped, and the grid is then bound to the table.
    ''' </summary>
    Sub LoadErrorFromHtml(ByVal filePath As String)
        sprErrorFile_Sheet1.RowCount = 0
        sprErrorFile_Sheet1.RowCount = 10
        Dim doc As New HtmlAgilityPack.HtmlDocument()
        doc.Load(filePath)

        ' Get the HTML table 
        Dim table As HtmlNode = doc.DocumentNode.SelectSingleNode("//table")

        Dim dt As New DataTable()

        ' Fetch column names from the first row
        Dim headerCells As HtmlNodeCollection = table.SelectNodes(".//tr[1]/td")

        For Each headerCell As HtmlNode In headerCells
            dt.Columns.Add(headerCell.InnerText.Trim())
        Next

        ' Fetch other rows and bind them to the DataTable
        Dim otherRows As HtmlNodeCollection = table.SelectNodes(".//tr[position() > 1]")
        For Each row As HtmlNode In otherRows
            Dim cells As HtmlNodeCollection = row.SelectNodes(".//td")
            If cells IsNot Nothing Then
                Dim newRow As DataRow = dt.NewRow()
                For i As Integer = 0 To cells.Count - 1
                    newRow(i) = cells(i).InnerText.Trim()
                Next
                dt.Rows.Add(newRow)
            End If
        Next
        ' RowCount is set to the data row count before binding, and each filled row is given a 50
        ' px height.
        sprErrorFile_Sheet1.RowCount = dt.Rows.Count
        sprErrorFile_Sheet1.DataSource = dt
        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            For irow As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                sprErrorFile_Sheet1.Rows(irow).Height = 50
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reads the return text file whose path is strOutFilePath with its extension changed to .txt.
    ''' Each line is split on "^": field 0 is the record number compared with error grid column 0,
    ''' and field 1 is the record type. BH turns btnF1 pink, CD marks a challan row, and DD marks
    ''' matching transaction rows.
    ''' </summary>
    Private Sub checkFVUError()
        Dim objStreamReader As StreamReader
        ' Only the file extension is changed, folders are kept: "C:\out\R.fvu" becomes
        ' "C:\out\R.txt", and "C:\fvu\R.fvu" becomes "C:\fvu\R.txt".
        Dim strTxtFilePath As String = Path.ChangeExtension(strOutFilePath, "txt")
        ' Nothing is read when there is no text path or no error rows have been loaded.
        If strTxtFilePath <> "" And sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            objStreamReader = File.OpenText(strTxtFilePath)
            Try
            Dim strArray(100) As String
            Dim lineIn As String
            Dim strToFindDate As String
            Dim strToFindChalanDate As String
            Do While objStreamReader.EndOfStream <> True
                ' DoEvents lets the form repaint while a long return file is scanned line by line.
                Application.DoEvents()
                lineIn = objStreamReader.ReadLine
                If lineIn <> "" Then
                    strArray = Split(lineIn, "^")
                    Dim sSection As String = Trim(strArray(1))
                    Select Case sSection
                        Case "BH"
                            For irow As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If strArray(0) = sprErrorFile_Sheet1.Cells(irow, 0).Value Then
                                    btnF1.BackColor = Color.LightPink
                                End If
                            Next
                        Case "CD"
                            For irow As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1

                                If strArray(0) = sprErrorFile_Sheet1.Cells(irow, 0).Value Then
                                    ' Error grid column 4 holds a 1-based challan position, so "3"
                                    ' colours challan row 2. Empty or non-numeric text gives -1
                                    ' and is skipped.
                                    Dim intRow As Int16 = Val(sprErrorFile_Sheet1.Cells(irow, 4).Text) - 1
                                    If intRow >= 0 Then
                                        sprChallan_Sheet1.Rows(intRow).BackColor = Color.LightPink
                                    End If
                                End If

                            Next
                        Case "DD"
                            For irow As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If strArray(0) = sprErrorFile_Sheet1.Cells(irow, 0).Value Then

                                    For ctr As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                                        strToFindDate = ""
                                        strToFindChalanDate = ""
                                        ' Grid dates lose their slashes to match the file format,
                                        ' so "dd/mm/yyyy" becomes "ddmmyyyy". A cell that is not a
                                        ' date leaves an empty string, which only matches an empty
                                        ' field in the file.
                                        If IsDate(sprTransDetails_Sheet1.Cells(ctr, 4).Text) Then
                                            strToFindDate = sprTransDetails_Sheet1.Cells(ctr, 4).Text.Replace("/", "")
                                        End If
                                        If IsDate(sprTransDetails_Sheet1.Cells(ctr, 5).Text) Then
                                            strToFindChalanDate = sprTransDetails_Sheet1.Cells(ctr, 5).Text.Replace("/", "")
                                        End If
                                        ' A transaction row matches when its PAN (column 3),
                                        ' column 4 date and column 5 date equal fields 9, 23 and
                                        ' 22 of the DD line.
                                        If strArray(9) = sprTransDetails_Sheet1.Cells(ctr, 3).Text And strArray(23) = strToFindDate And strArray(22) = strToFindChalanDate Then
                                            sprTransDetails_Sheet1.Rows(ctr).BackColor = Color.LightPink
                                            ' Column 40 "Y" is the error mark that btnValidate
                                            ' clears and cboFVUError filters on.
                                            sprTransDetails_Sheet1.Cells(ctr, 40).Text = "Y"
                                        End If
                                    Next
                                End If
                            Next
                    End Select
                End If
            Loop
            Finally
                ' The reader is closed in Finally, so the file is released even if a line fails to
                ' parse.
                objStreamReader.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Existing column 40 marks are cleared before matching again, so only rows that still match
    ''' the remaining error rows end up marked.
    ''' </summary>
    Private Sub btnValidate_Click(sender As Object, e As EventArgs) Handles btnValidate.Click
        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            For iRow As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(iRow, 40).Text = "Y" Then
                    sprTransDetails_Sheet1.Cells(iRow, 40).Text = ""
                End If
            Next
            checkFVUError()
            Call ShowMessage("Error has been marked in respective form.Please check")
        Else
            Call ShowMessage("Error not found.")
        End If
    End Sub
    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        pnlFVUError.Visible = False
    End Sub
    ''' <summary>
    ''' Removing an error row means it no longer takes part in the next Validate run.
    ''' </summary>
    Private Sub Deleterow_Click(sender As Object, e As EventArgs) Handles Deleterow.Click
        sprErrorFile_Sheet1.RemoveRows(sprErrorFile_Sheet1.ActiveRowIndex, 1)
    End Sub
    ''' <summary>
    ''' Index 0 shows only transaction rows marked "Y" in column 40 and index 1 shows them all; any
    ''' other index leaves visibility unchanged.
    ''' </summary>
    Private Sub cboFVUError_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFVUError.SelectedIndexChanged
        If Me.cboFVUError.SelectedIndex = 0 Then

            For iRow As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(iRow, 40).Text = "Y" Then
                    sprTransDetails_Sheet1.Rows(iRow).Visible = True
                Else
                    sprTransDetails_Sheet1.Rows(iRow).Visible = False
                End If
            Next
        ElseIf Me.cboFVUError.SelectedIndex = 1 Then
            For iRow As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                sprTransDetails_Sheet1.Rows(iRow).Visible = True
            Next
        End If
    End Sub
#End Region

#Region "Check All Challan Section"
    ''' <summary>
    ''' Every non-empty row's column 0 in sprCustomize follows the checkbox state.
    ''' </summary>
    Private Sub ChkSection_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSection.CheckedChanged
        For iRow As Int16 = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
            If ChkSection.Checked = True Then
                sprCustomize_Sheet1.Cells(iRow, 0).Value = True
            Else
                sprCustomize_Sheet1.Cells(iRow, 0).Value = False
            End If
        Next
    End Sub
#End Region

#Region "Prev System Key Events"
    ''' <summary>
    ''' Setting IsInputKey keeps Enter and Tab inside the grid instead of moving focus to the next
    ''' control. The active cell then moves along a fixed path: column 1 rows 0-4, column 3 rows 0
    ''' and 2-6, column 5 rows 2-3, cell (5,7), and column 9 rows 1-3. Cells off that path do not
    ''' move.
    ''' </summary>
    Private Sub sprEntry_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles sprEntry.PreviewKeyDown
        Try
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                e.IsInputKey = True
                Select Case sprEntry_Sheet1.ActiveColumnIndex
                    Case 1
                        Select Case sprEntry_Sheet1.ActiveRowIndex
                            Case 0, 1, 2, 3
                                sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                            Case 4
                                sprEntry_Sheet1.SetActiveCell(0, 3)
                        End Select
                    Case 3
                        Select Case sprEntry_Sheet1.ActiveRowIndex
                            Case 0, 2, 3, 4, 5
                                sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                            Case 6
                                sprEntry_Sheet1.SetActiveCell(2, 5)
                        End Select
                    Case 5
                        Select Case sprEntry_Sheet1.ActiveRowIndex
                            Case 2
                                sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                            Case 3
                                sprEntry_Sheet1.SetActiveCell(5, 7)
                        End Select
                    Case 7
                        Select Case sprEntry_Sheet1.ActiveRowIndex
                            Case 5
                                sprEntry_Sheet1.SetActiveCell(1, 9)
                        End Select
                    Case 9
                        Select Case sprEntry_Sheet1.ActiveRowIndex
                            Case 1, 2
                                sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 9)
                            Case 3
                                ' Leaving cell (3,9) opens the save box at a fixed spot, disables
                                ' the entry grid and puts focus in an emptied txtSave.
                                grpSaveTransaction.Visible = True
                                grpSaveTransaction.Left = 333
                                grpSaveTransaction.Top = 80
                                grpSaveTransaction.Width = 240
                                grpSaveTransaction.Height = 90
                                grpSaveTransaction.BringToFront()
                                sprEntry.Enabled = False
                                txtSave.Text = ""
                                grpSaveTransaction.Focus()
                                txtSave.Focus()
                        End Select
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

End Class
