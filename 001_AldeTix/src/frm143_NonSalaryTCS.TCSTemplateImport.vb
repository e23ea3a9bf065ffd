' Handles bulk menu actions on the TCS transaction grid, imports a tab-delimited TCS template, and
' adds unknown deductees from imported rows to the deductee master. The bulk actions gather the ID
' column of the grid rows in view into comma-separated lists. They run UPDATE statements against
' the per-tax-year transaction table and then reload the grid through LoadAllTransaction. The
' import builds rows in a DataTable shaped by the same table and saves them in one UpdateDataSet
' call. The menu handler then runs GetUnknownDeductee, which fills the missing-deductee grid;
' btnAddToMaster_Click writes the checked rows from that grid to TDS_DeducteeDetails.
Option Strict Off
Option Explicit On

Imports RestSharp
Imports Newtonsoft.Json
Imports System.IO
Imports System.Security.Cryptography
Imports System.Data
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ServiceModel.Dispatcher
Imports System.Security
Imports FarPoint.CalcEngine
Imports HtmlAgilityPack
Imports ICSharpCode.SharpZipLib.Zip
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Marks each grid row Y or N in TDSYesNo, depending on whether column 14 holds a positive
    ''' number. Rows are split into two ID lists so that at most two UPDATE statements run.
    ''' </summary>
    Private Sub SetStatusWhetherTDSDepositeDefaultYesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetStatusWhetherTDSDepositeDefaultYesToolStripMenuItem.Click
        On Error GoTo ErrLine

        ' Both combos must have a selection; an index of -1 means nothing is chosen, and the
        ' handler exits without touching data.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which You want Update TDS Deposite Status", vbInformation)
            GoTo EndLine
        End If

        Dim strSql, strIDTDS, strIDNoTDS, strTableName As String
        Dim rowView As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim intRwIndx() As Integer
        ' When no row filter is active this returns Nothing, and every non-empty row is processed.
        ' Otherwise only the indexes of rows that pass the filter are used, so hidden rows keep
        ' their status.
        intRwIndx = rowView.GetIntersectedFilteredInRows

        If MsgBox("Do you want to Update TDS Deposite Status of all record for selected criterion.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            strIDTDS = "" : strIDNoTDS = ""
            If intRwIndx Is Nothing Then
                For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    ' Val turns text such as "0" or an empty cell into 0, so those rows go to the
                    ' N list. For example, IDs 5 and 9 with values 100 and 0 give strIDTDS "5" and
                    ' strIDNoTDS "9".
                    If Val(sprTransDetails_Sheet1.Cells(i, 14).Value) > 0 Then
                        If strIDTDS = "" Then strIDTDS = sprTransDetails_Sheet1.Cells(i, 0).Text Else strIDTDS = strIDTDS & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                    Else
                        If strIDNoTDS = "" Then strIDNoTDS = sprTransDetails_Sheet1.Cells(i, 0).Text Else strIDNoTDS = strIDNoTDS & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                    End If
                Next i
            Else
                For i As Integer = 0 To intRwIndx.Length - 1
                    If Val(sprTransDetails_Sheet1.Cells(intRwIndx(i), 14).Value) > 0 Then
                        If strIDTDS = "" Then strIDTDS = sprTransDetails_Sheet1.Cells(intRwIndx(i), 0).Text Else strIDTDS = strIDTDS & ", " & sprTransDetails_Sheet1.Cells(intRwIndx(i), 0).Text
                    Else
                        If strIDNoTDS = "" Then strIDNoTDS = sprTransDetails_Sheet1.Cells(intRwIndx(i), 0).Text Else strIDNoTDS = strIDNoTDS & ", " & sprTransDetails_Sheet1.Cells(intRwIndx(i), 0).Text
                    End If
                Next i
            End If

            ' SQL Server needs square brackets around the table name and MySQL needs backticks.
            ' The strTaxYear suffix picks the table for the current tax year.
            If blnIsMySql = False Then strTableName = "[TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "]" Else strTableName = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"

            If strIDTDS <> "" Then
                ' Limiting by AssesseeNo keeps the ID list from touching another assessee's rows.
                ' Each list is applied only when it is non-empty, because "IN()" with nothing
                ' inside would be invalid SQL.
                strSql = "Update " & strTableName & " Set TDSYesNo ='" & "Y" & "' Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ID IN(" & strIDTDS & ")"
                RunSql(strSql)
            End If

            If strIDNoTDS <> "" Then
                strSql = "Update " & strTableName & " Set TDSYesNo ='" & "N" & "' Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ID IN(" & strIDNoTDS & ")"
                RunSql(strSql)
            End If

            ' Reloads the grid from the table so the changed status shows. If the Y update
            ' succeeds and the N update fails, the error path skips this reload, but the first
            ' change stays stored.
            LoadAllTransaction(False)
            MsgBox("Whether TDS Deposited Status Updated Successfully.", MsgBoxStyle.OkOnly)
        End If
EndLine:
        Exit Sub
' Any run-time error in the handler lands here, shows the error text, and leaves through EndLine.
ErrLine:
        MsgBox("Error at frm143_NonSalaryTCS : SetStatusWhetherTaxDepositeDefaultYesToolStripMenuItem_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        GoTo EndLine
    End Sub

    ''' <summary>
    ''' Sets DeductionDate to an empty string for rows whose column 14 value is zero. For a Revised
    ''' return, only rows marked "Add" in column 1 qualify, so rows carried over from the earlier
    ''' filing keep their date.
    ''' </summary>
    Private Sub ClearDateOfCollectionIfTCSNotCollectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearDateOfCollectionIfTCSNotCollectedToolStripMenuItem.Click
        On Error GoTo ErrLine

        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which You want Update TDS Deposite Status", vbInformation)
            GoTo EndLine
        End If

        Dim strSql, strID, strTableName As String

        Dim rowView As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim intRwIndx() As Integer
        intRwIndx = rowView.GetIntersectedFilteredInRows

        If MsgBox("Do you want to Clear Date of Deduction.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            strID = ""
            If intRwIndx Is Nothing Then
                For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    ' The return-type test sits inside the loop, so each row is checked against
                    ' the same combo value. With a non-Revised return, column 1 is ignored.
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" And Val(sprTransDetails_Sheet1.Cells(i, 14).Text) = 0 Then
                            If strID = "" Then strID = sprTransDetails_Sheet1.Cells(i, 0).Text Else strID = strID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If
                    Else
                        If Val(sprTransDetails_Sheet1.Cells(i, 14).Text) = 0 Then
                            If strID = "" Then strID = sprTransDetails_Sheet1.Cells(i, 0).Text Else strID = strID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If
                    End If
                Next i
            Else
                For i As Integer = 0 To intRwIndx.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(intRwIndx(i), 1).Text = "Add" And Val(sprTransDetails_Sheet1.Cells(intRwIndx(i), 14).Text) = 0 Then
                            If strID = "" Then strID = sprTransDetails_Sheet1.Cells(intRwIndx(i), 0).Text Else strID = strID & ", " & sprTransDetails_Sheet1.Cells(intRwIndx(i), 0).Text
                        End If
                    Else
                        If Val(sprTransDetails_Sheet1.Cells(intRwIndx(i), 14).Text) = 0 Then
                            If strID = "" Then strID = sprTransDetails_Sheet1.Cells(intRwIndx(i), 0).Text Else strID = strID & ", " & sprTransDetails_Sheet1.Cells(intRwIndx(i), 0).Text
                        End If
                    End If
                Next i
            End If

            If strID <> "" Then
                If strID <> "" Then
                    If blnIsMySql = False Then strTableName = "[TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "]" Else strTableName = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"

                    ' The TotalTDS = 0 condition rechecks the grid's zero test against stored
                    ' data, so a row that only looks zero in the grid is not cleared.
                    strSql = "Update " & strTableName & " Set DeductionDate ='" & "" & "' Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ID IN(" & strID & ") And TotalTDS = 0"
                    RunSql(strSql)
                End If
            End If

            ' The reload and success message run even when no row qualified and no UPDATE was
            ' sent.
            LoadAllTransaction(False)
            MsgBox("Date of Deduction clear Successfully.", MsgBoxStyle.OkOnly)
        End If
EndLine:
        Exit Sub
ErrLine:
        MsgBox("Error at frm143_NonSalaryTCS : SetStatusWhetherTaxDepositeDefaultYesToolStripMenuItem_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        GoTo EndLine
    End Sub

    ''' <summary>
    ''' Needs a quarter, because each imported row is stamped with it. The steps then run in order:
    ''' import, list unknown deductees, reload the deductee master. ImportTabDelimitedFile handles
    ''' its own errors, so the later two steps run even after a cancelled or failed import.
    ''' </summary>
    Private Sub ImportForm143TCSTemplateTextTabDelimitedFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportForm143TCSTemplateTextTabDelimitedFileToolStripMenuItem.Click
        If cboQuarter.Text = "" Then
            MsgBox("Please select the Quarter in which you want to Import the data", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If

        ImportTabDelimitedFile()
        GetUnknownDeductee()
        LoadDeducteeMaster()
    End Sub

    ''' <summary>
    ''' Reads a tab-separated template in which the first three lines are headers, and maps fields 3
    ''' to 21 of each later line onto a new transaction row. Rows are saved only after the whole
    ''' file is read, so an error partway through leaves the table unchanged.
    ''' </summary>
    Private Sub ImportTabDelimitedFile()
        Dim ff As System.IO.StreamReader
        Dim filePath As String
        Dim lngIndex As Long
        Dim strLine As String
        Dim fieldArray(100) As String
        Dim strSql, strTableName As String
        Dim dtTDS27EQ As New DataTable
        Dim drTDS27EQ As DataRow
        On Error GoTo ErrLine

        Dim openFilDia As New OpenFileDialog
        openFilDia.Filter = "TCS Tab Delimited Files (*.txt)| *.txt"
        openFilDia.FilterIndex = 1

        ' Cancelling the dialog returns before the file is opened or the table is checked.
        If openFilDia.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        filePath = openFilDia.FileName()
        ff = File.OpenText(openFilDia.FileName)

        dtTDS27EQ = New DataTable
        Call CheckDatabaseConnection()

        ' Runs before the SELECT so that the per-year table it reads from is in place.
        CheckTDSNonSalaryTCSTransactionTable("")

        If blnIsMySql = False Then strTableName = "[TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "]" Else strTableName = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"

        ' The result gives the column layout for NewRow. The same query is passed to UpdateDataSet
        ' so the added rows are written back to this table.
        strSql = "Select * From " & strTableName & " Where ID =-1"
        dtTDS27EQ = GetTable(strSql)

        While Not ff.EndOfStream
            strLine = ff.ReadLine()
            If strLine.Trim <> "" And lngIndex >= 3 Then
                fieldArray = Split(strLine, vbTab)
                System.Windows.Forms.Application.DoEvents()
                ' DoEvents lets the label repaint during a long import. On the fourth line,
                ' lngIndex is 3, so the label shows record 1.
                lblStatus.Text = "Importing TCS Record :" & CStr(lngIndex - 2)
                drTDS27EQ = dtTDS27EQ.NewRow

                drTDS27EQ("AssesseeNo") = Val(lblAssesseeNo.Text)
                drTDS27EQ("Quarter") = cboQuarter.Text
                drTDS27EQ("ReturnType") = cboReturnType.Text
                drTDS27EQ("PAN") = fieldArray(3)
                drTDS27EQ("DeducteeName") = fieldArray(4).Trim(ChrW(34))
                ' "Yes" in field 5 is stored as Non-Resident and "No" as Resident. Any other text
                ' gives an empty status.
                If fieldArray(5) = "Yes" Then
                    drTDS27EQ("ResStatus") = "Non-Resident"
                ElseIf fieldArray(5) = "No" Then
                    drTDS27EQ("ResStatus") = "Resident"
                Else
                    drTDS27EQ("ResStatus") = ""
                End If

                ' Only the first character of field 6 is kept. An empty field 6 makes Substring
                ' raise an error, which ends the import through ErrLine.
                drTDS27EQ("DeducteeCode") = fieldArray(6).Substring(0, 1).ToString.Trim
                drTDS27EQ("IsPermanentEstIndia") = IIf(fieldArray(7) = "Yes", "Y", "N")
                drTDS27EQ("TaxOptOut115BAC") = IIf(fieldArray(8) = "Yes", "Y", "N")

                ' Commas are removed before Val, so "1,20,000" becomes 120000. Without this, Val
                ' would stop at the first comma and read 1.
                drTDS27EQ("AmountPaid") = Val(fieldArray(9).Replace(",", ""))
                If IsDate(fieldArray(10)) = True Then
                    drTDS27EQ("PaymentDate") = fieldArray(10)
                End If
                ' Surrounding double quotes are stripped first, then at most four characters are
                ' kept; for example, "ABCD-x" gives ABCD. The same code fills both ReturnSecCode
                ' and TDSSection.
                Dim strReturnSecCode As String = Microsoft.VisualBasic.Left(fieldArray(11).Trim(ChrW(34)), 4)
                If strReturnSecCode <> "" Then
                    drTDS27EQ("ReturnSecCode") = strReturnSecCode
                    drTDS27EQ("TDSSection") = strReturnSecCode
                    ' Looks the code up in column 3 of the customize grid and stores
                    ' "code-description" from columns 3 and 2. The first match wins, and with no
                    ' match NatureOfPayment is left unset.
                    For p As Int16 = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
                        If strReturnSecCode = sprCustomize_Sheet1.Cells(p, 3).Text Then
                            drTDS27EQ("NatureOfPayment") = sprCustomize_Sheet1.Cells(p, 3).Text & "-" & sprCustomize_Sheet1.Cells(p, 2).Text
                            Exit For
                        End If
                    Next p
                End If
                drTDS27EQ("TDS") = Val(fieldArray(12).Replace(",", ""))
                drTDS27EQ("TotalTDS") = Val(fieldArray(13).Replace(",", ""))
                ' The net amount is field 9 minus field 13, each without commas. For example,
                ' 120000 minus 120 gives 119880.
                drTDS27EQ("AmtAfterTDS") = Val(fieldArray(9).Replace(",", "")) - Val(fieldArray(13).Replace(",", ""))

                If IsDate(fieldArray(14)) = True Then
                    drTDS27EQ("DeductionDate") = fieldArray(14)
                End If

                ' The same value fills both Rate and ManualRate. Val reads the leading number and
                ' gives 0 for non-numeric text.
                drTDS27EQ("Rate") = Val(fieldArray(15))
                drTDS27EQ("ManualRate") = Val(fieldArray(15))
                ' Keeps the first character of field 16 and then trims any quote, so a quoted
                ' value whose first character is the quote mark becomes empty.
                drTDS27EQ("ReasonForDeduction") = Microsoft.VisualBasic.Left(fieldArray(16), 1).Trim(ChrW(34))

                drTDS27EQ("CertNo") = fieldArray(17).Trim(ChrW(34))
                drTDS27EQ("CentGovtPayYN") = IIf(fieldArray(18).StartsWith("Y") = True, "Y", "N")
                drTDS27EQ("CentGovtPayChallan") = fieldArray(19)
                If IsDate(fieldArray(20)) = True Then
                    drTDS27EQ("CentGovtPayDate") = fieldArray(20)
                End If
                ' For the TDSYesNo statement only, a run-time error moves on to the next
                ' statement. A line without field 21 is still
                ' added, with TDSYesNo unset.
                On Error Resume Next
                drTDS27EQ("TDSYesNo") = IIf(fieldArray(21).Trim(ChrW(34)).StartsWith("Y") = True, "Y", "N")
                On Error GoTo ErrLine

                drTDS27EQ("Branch") = cboBranch.Text

                ' Rows stay in memory until the file ends. Nothing reaches the database inside the
                ' loop.
                dtTDS27EQ.Rows.Add(drTDS27EQ)
            End If
            lngIndex = lngIndex + 1
        End While
        ff.Close()
        ' One UpdateDataSet call writes every collected row. The count shown next is the number of
        ' rows added from this file.
        UpdateDataSet(strSql, dtTDS27EQ)
        lblStatus.Text = "Imported TCS Record :" & dtTDS27EQ.Rows.Count.ToString
        MsgBox("Imported Successfully. Press F6 to refresh the Transactions", MsgBoxStyle.OkOnly, "Result")

EndLine:
        Exit Sub
' The reader is closed here as well, so an error does not leave the file open. Rows built before
' the error are never written.
ErrLine:
        If ff IsNot Nothing Then ff.Close()
        MsgBox("Error at frm143_NonSalaryTCS - ImportTabDelimitedFile :" & vbNewLine & Err.Description, MsgBoxStyle.OkOnly, Me.Text)
        GoTo EndLine
    End Sub

    ''' <summary>
    ''' Lists distinct Branch, DeducteeName and PAN values for this assessee, quarter and return
    ''' type where neither the name nor the PAN appears among the assessee's 27EQ deductees. The
    ''' results go into the missing-deductee grid, each row pre-checked.
    ''' </summary>
    Private Sub GetUnknownDeductee()
        Dim strSql, strTableName As String
        Dim dtDeducteeMaster As New DataTable
        Dim drDeducteeMaster As DataRow
        Dim strTDSApplicability(3) As String
        Dim i As Long

        Call CheckDatabaseConnection()

        CheckTDSNonSalaryTCSTransactionTable("")

        If blnIsMySql = False Then strTableName = "[TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "]" Else strTableName = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"
        ' Both name and PAN are compared in upper case, so a row matching the master on either one
        ' is not listed. Single quotes in the combo text are doubled to keep the SQL literal
        ' intact.
        strSql = "Select Distinct Branch, DeducteeName, PAN From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & "  And Quarter='" & cboQuarter.Text.Replace("'", "''") & "'  And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "' " & " And Upper(DeducteeName) Not IN ( Select Upper(DeducteeName) From TDS_DeducteeDetails  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormNo ='27EQ') " & " And Upper(PAN) Not IN( Select Upper(PAN) From TDS_DeducteeDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormNo ='27EQ')"

        dtDeducteeMaster = GetTable(strSql)
        sprMissingDeductee_Sheet1.RowCount = 0
        ' Setting the count to 0 first clears rows left from an earlier import before the grid is
        ' sized to the result.
        sprMissingDeductee_Sheet1.RowCount = dtDeducteeMaster.Rows.Count
        For i = 0 To dtDeducteeMaster.Rows.Count - 1
            drDeducteeMaster = dtDeducteeMaster.Rows(i)
            ' On the last row the grid grows by one more, leaving a blank row at the end.
            ' NonEmptyRowCount, used below and by btnAddToMaster_Click, does not count it.
            If (i >= sprMissingDeductee_Sheet1.RowCount - 1) Then
                sprMissingDeductee_Sheet1.RowCount = sprMissingDeductee_Sheet1.RowCount + 1
            End If
            ' Checking column 0 by default means every listed deductee is added unless the user
            ' unchecks it.
            sprMissingDeductee_Sheet1.Cells(i, 0).Value = True
            sprMissingDeductee_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(drDeducteeMaster.Item("Branch")) = True, "", drDeducteeMaster.Item("Branch"))
            sprMissingDeductee_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(drDeducteeMaster.Item("DeducteeName")) = True, "", drDeducteeMaster.Item("DeducteeName"))
            sprMissingDeductee_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(drDeducteeMaster.Item("PAN")) = True, "", drDeducteeMaster.Item("PAN"))
        Next i
        ' The panel is shown and placed only when at least one unknown deductee was found.
        ' Otherwise the import ends with no prompt.
        If sprMissingDeductee_Sheet1.NonEmptyRowCount > 0 Then
            grpAddToMaster.Visible = True
            grpAddToMaster.BringToFront()
            grpAddToMaster.Left = 203
            grpAddToMaster.Top = 35
            grpAddToMaster.Width = 759
            grpAddToMaster.Height = 412
        End If
    End Sub

    ''' <summary>
    ''' Adds each checked row of the missing-deductee grid as a 27EQ deductee. Name, PAN and Branch
    ''' come from the grid, Status comes from column 4, and the remaining fields are empty or fixed
    ''' defaults such as Resident.
    ''' </summary>
    Private Sub btnAddToMaster_Click(sender As Object, e As EventArgs) Handles btnAddToMaster.Click
        Dim dtDeducteeMaster As New DataTable
        Dim drDeducteeMaster As DataRow
        Dim i As Integer
        Dim strSql As String

        Call CheckDatabaseConnection()
        ' The query supplies the column layout for the new rows. Passing it again to UpdateDataSet
        ' writes the added rows to TDS_DeducteeDetails.
        strSql = "Select * From TDS_DeducteeDetails  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And PAN = '1234567890'"
        dtDeducteeMaster = GetTable(strSql)

        ' Walks only non-empty rows, so the spare blank row left by GetUnknownDeductee is skipped.
        For i = 0 To sprMissingDeductee_Sheet1.NonEmptyRowCount - 1
            If sprMissingDeductee_Sheet1.Cells(i, 0).Value = True Then
                drDeducteeMaster = dtDeducteeMaster.NewRow()
                drDeducteeMaster("AssesseeNo") = Val(lblAssesseeNo.Text)
                drDeducteeMaster("PANVerified") = 0
                drDeducteeMaster("Branch") = sprMissingDeductee_Sheet1.Cells(i, 1).Text
                drDeducteeMaster("DeducteeID") = ""
                drDeducteeMaster("DeducteeName") = sprMissingDeductee_Sheet1.Cells(i, 2).Text
                drDeducteeMaster("PAN") = sprMissingDeductee_Sheet1.Cells(i, 3).Text
                drDeducteeMaster("Status") = sprMissingDeductee_Sheet1.Cells(i, 4).Text
                drDeducteeMaster("Address1") = ""
                drDeducteeMaster("Address2") = ""
                drDeducteeMaster("Address3") = ""
                drDeducteeMaster("Pin") = ""
                drDeducteeMaster("DOB") = ""
                drDeducteeMaster("Sex") = ""
                drDeducteeMaster("Designation") = ""
                drDeducteeMaster("JoiningDate") = ""
                drDeducteeMaster("LeavingDate") = ""
                drDeducteeMaster("ResStatus") = "Resident"
                drDeducteeMaster("FormNo") = "27EQ"
                dtDeducteeMaster.Rows.Add(drDeducteeMaster)
            End If
        Next i

        ' All checked rows are written in one call. The panel is hidden only after the write
        ' returns.
        UpdateDataSet(strSql, dtDeducteeMaster)
        MsgBox("Added to Master Successfully", MsgBoxStyle.Information)
        grpAddToMaster.Visible = False
    End Sub

    Private Sub btnCancelAddToMaster_Click(sender As Object, e As EventArgs) Handles btnCancelAddToMaster.Click
        grpAddToMaster.Visible = False
    End Sub

    ''' <summary>
    ''' Swaps the button's background image with images held on frmAssesseeIndex for a hover effect;
    ''' MouseLeave restores the other image.
    ''' </summary>
    Private Sub btnAddToMaster_MouseHover(sender As Object, e As EventArgs) Handles btnAddToMaster.MouseHover
        btnAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnAddToMaster_MouseLeave(sender As Object, e As EventArgs) Handles btnAddToMaster.MouseLeave
        btnAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Copies the template workbook from the Reports folder under the application's start-up path
    ''' to a location the user picks. If that workbook is missing, it opens a download address
    ''' through the shell instead.
    ''' </summary>
    Private Sub DownloadSaveForm143TCSTemplateFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadSaveForm143TCSTemplateFileToolStripMenuItem.Click
        Dim strFilePath As String = Application.StartupPath & "\Reports\FormNo143_27EQ.xlsx"
        If System.IO.File.Exists(strFilePath) = True Then
            Using svFileDialog As New SaveFileDialog()
                svFileDialog.Filter = "Excel Files (*.xlsx)|*.xlsx"
                svFileDialog.FileName = "FormNo143_27EQ.xlsx"

                If svFileDialog.ShowDialog() = DialogResult.OK Then
                    ' The True argument overwrites an existing file at the chosen path without
                    ' asking again.
                    File.Copy(strFilePath, svFileDialog.FileName, True)
                    ShowMessage("File saved successfully.")
                End If
            End Using
        Else
            ' Process.Start hands the address to the system's default handler, and nothing is
            ' saved by this code.
            Process.Start("https://products.peldedor.com/Temp/TDSTemplatesTY2026.zip")
        End If
    End Sub
End Class
