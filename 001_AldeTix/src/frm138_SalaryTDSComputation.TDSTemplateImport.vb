' Lets the salary TDS computation form bulk-set deposit status and clear deduction dates on its
' transaction grid, import a tab-delimited template into the tax year's transaction table, and
' register employees the master does not yet know. Row selection in the two status handlers
' follows the grid's active row filter, and both write SQL against the per-tax-year table named
' from strTaxYear, with blnIsMySql choosing the identifier quoting. Importing runs in a fixed
' order: rows are written, unknown deductees are listed in a pop-up panel, and
' btnAddToMaster_Click then appends the checked ones to TDS_DeducteeDetails. Two download helpers
' save a bundled template and a challan status file.
Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports clsMySoft
Imports System.Math
Imports System.IO
Imports System.Web
Imports Syncfusion.DocIO

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits the chosen rows by column 14: rows with a value above zero get TDSYesNo 'Y', all
    ''' others 'N'. For example, visible rows with IDs 4 (value 500) and 9 (value 0) produce one
    ''' update setting ID 4 to 'Y' and one setting ID 9 to 'N'.
    ''' </summary>
    Private Sub SetStatusWhetherTDSHasBeenDepositedDefaultYesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetStatusWhetherTDSHasBeenDepositedDefaultYesToolStripMenuItem.Click
        On Error GoTo L1

        Dim strSql, serialNo, serialNo1, TBLTDSForm As String, IntRowCount As Integer

        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want Update TDS Deposite Status", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim hideFilter As FarPoint.Win.Spread.HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, FarPoint.Win.Spread.HideRowFilter)
        ' The filter returns the indices of rows that pass it, or Nothing when no filter applies;
        ' in that case the first loop walks every non-empty row.
        Dim rowCount() As Integer = CType(hideFilter, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()
        If MsgBox("Do you want to Update TDS Deposite Status of all record for selected criterion.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            serialNo = ""
            serialNo1 = ""
            If rowCount Is Nothing Then 'ALL Row
                For IntRowCount = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    ' Column 0 holds the transaction ID used in the SQL IN list, and column 14
                    ' decides the status.
                    If Val(sprTransDetails_Sheet1.Cells(IntRowCount, 14).Value) > 0 Then
                        If serialNo = "" Then
                            serialNo = sprTransDetails_Sheet1.Cells(IntRowCount, 0).Text
                        Else
                            serialNo = serialNo & ", " & sprTransDetails_Sheet1.Cells(IntRowCount, 0).Text
                        End If
                    Else
                        If serialNo1 = "" Then
                            serialNo1 = sprTransDetails_Sheet1.Cells(IntRowCount, 0).Text
                        Else
                            serialNo1 = serialNo1 & ", " & sprTransDetails_Sheet1.Cells(IntRowCount, 0).Text
                        End If
                    End If
                Next IntRowCount
            Else
                For IntRowCount = 0 To rowCount.Length - 1
                    If Val(sprTransDetails_Sheet1.Cells(rowCount(IntRowCount), 14).Value) > 0 Then
                        If serialNo = "" Then
                            serialNo = sprTransDetails_Sheet1.Cells(rowCount(IntRowCount), 0).Text
                        Else
                            serialNo = serialNo & ", " & sprTransDetails_Sheet1.Cells(rowCount(IntRowCount), 0).Text
                        End If
                    Else
                        If serialNo1 = "" Then
                            serialNo1 = sprTransDetails_Sheet1.Cells(rowCount(IntRowCount), 0).Text
                        Else
                            serialNo1 = serialNo1 & ", " & sprTransDetails_Sheet1.Cells(rowCount(IntRowCount), 0).Text
                        End If
                    End If
                Next IntRowCount
            End If
            ' Each tax year has its own transaction table, so the name is rebuilt from strTaxYear,
            ' with brackets only for the non-MySQL database.
            If Not blnIsMySql Then
                TBLTDSForm = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
            Else
                TBLTDSForm = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
            End If
            ' Each update runs only when its list is non-empty, so an all-positive or all-zero
            ' selection issues a single statement.
            If serialNo <> "" Then
                ' NumericIdList turns the grid text back into plain numbers before it is placed in
                ' the IN clause.
                strSql = "Update " & TBLTDSForm & " Set TDSYesNo ='Y' Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ID IN(" & NumericIdList(serialNo) & ")"
                Connect.RunSql(strSql)
            End If
            If serialNo1 <> "" Then
                strSql = "Update " & TBLTDSForm & " Set TDSYesNo ='N' Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ID IN(" & NumericIdList(serialNo1) & ")"
                Connect.RunSql(strSql)
            End If
            ' Reloads the grid so the new status shows; a failure anywhere jumps to L1, shows the
            ' message, and resumes at L0 to exit.
            Call LoadAllTransaction(False)
            MsgBox("Whether TDS Deposited Status Updated Successfully.")
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frm138_SalaryTDSComputation : SetStatusWhetherTaxDepositeDefaultYesToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub



    ''' <summary>
    ''' Collects IDs of rows whose column 10 value is zero and blanks their DeductionDate. For
    ''' Revised returns only rows marked "Add" in column 1 qualify.
    ''' </summary>
    Private Sub ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem.Click
        On Error GoTo L1
        Dim strSql As String
        Dim strTBLAddSearch As String
        Dim serialNo As String
        Dim intRow As Integer
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want Update TDS Deposite Status", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim hideFilter As FarPoint.Win.Spread.HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, FarPoint.Win.Spread.HideRowFilter)
        Dim rowCount() As Integer = CType(hideFilter, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()
        If MsgBox("Do you want to Clear Date of Deduction if TDS is not Deducted.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            serialNo = ""
            If rowCount Is Nothing Then
                For intRow = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If cboReturnType.Text = "Revised" Then
                        ' With a Revised return, a row with zero in column 10 but a column 1 other
                        ' than "Add" is skipped.
                        If sprTransDetails_Sheet1.Cells(intRow, 1).Text = "Add" And Val(sprTransDetails_Sheet1.Cells(intRow, 10).Text) = 0 Then
                            If serialNo = "" Then
                                serialNo = sprTransDetails_Sheet1.Cells(intRow, 0).Text
                            Else
                                serialNo = serialNo & ", " & sprTransDetails_Sheet1.Cells(intRow, 0).Text
                            End If
                        End If
                    Else
                        If Val(sprTransDetails_Sheet1.Cells(intRow, 10).Text) = 0 Then
                            If serialNo = "" Then
                                serialNo = sprTransDetails_Sheet1.Cells(intRow, 0).Text
                            Else
                                serialNo = serialNo & ", " & sprTransDetails_Sheet1.Cells(intRow, 0).Text
                            End If
                        End If
                    End If
                Next intRow
            Else
                For intRow = 0 To rowCount.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(rowCount(intRow), 1).Text = "Add" And Val(sprTransDetails_Sheet1.Cells(rowCount(intRow), 10).Text) = 0 Then
                            If serialNo = "" Then
                                serialNo = sprTransDetails_Sheet1.Cells(rowCount(intRow), 0).Text
                            Else
                                serialNo = serialNo & ", " & sprTransDetails_Sheet1.Cells(rowCount(intRow), 0).Text
                            End If
                        End If
                    Else
                        If Val(sprTransDetails_Sheet1.Cells(rowCount(intRow), 10).Text) = 0 Then
                            If serialNo = "" Then
                                serialNo = sprTransDetails_Sheet1.Cells(rowCount(intRow), 0).Text
                            Else
                                serialNo = serialNo & ", " & sprTransDetails_Sheet1.Cells(rowCount(intRow), 0).Text
                            End If
                        End If
                    End If
                Next intRow
            End If
            If serialNo <> "" Then
                If serialNo <> "" Then
                    If Not blnIsMySql Then
                        strTBLAddSearch = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
                    Else
                        strTBLAddSearch = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
                    End If
                    ' The TotalTaxDeducted = 0 condition re-checks the stored value, so a row is
                    ' cleared only if both the grid and the table show no tax deducted.
                    strSql = "UPDATE " & strTBLAddSearch & " SET DeductionDate = '' WHERE AssesseeNo = " & Val(lblAssesseeNo.Text) & " AND ID IN (" & NumericIdList(serialNo) & ") AND TotalTaxDeducted = 0"
                    Connect.RunSql(strSql)
                End If
            End If
            Call LoadAllTransaction(False)
            MsgBox("Date of Deduction clear Successfully.")
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frm138_SalaryTDSComputation : SetStatusWhetherTaxDepositeDefaultYesToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub ImportForm138TDSTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportForm138TDSTemplate.Click
        ' The import, the unknown-deductee check and the master reload run in this order, so the
        ' check sees the rows just written; the check and reload still run if the file dialog is
        ' cancelled.
        If cboQuarter.Text = "" Then
            MsgBox("Please select the Quarter in which you want to Import the data", MsgBoxStyle.Information)
            cboQuarter.Focus()
        Else
            ImportTabDelimitedFile()
            Call GetUnknownDeductee()
            Call LoadDeducteeMaster()
        End If
    End Sub


    ''' <summary>
    ''' Reads the chosen text file line by line, maps fields of each data line onto a new row of the
    ''' tax year's transaction table, and saves all rows in one UpdateDataSet call at the end.
    ''' </summary>
    Private Sub ImportTabDelimitedFile()
        Dim fileName As String
        Dim TextLine As String
        Dim strData(100) As String
        Dim objReader As System.IO.StreamReader
        Dim ofdImportTDSFile As New OpenFileDialog
        ofdImportTDSFile.Filter = "TDS Tab Delimited Files (*.txt)| *.txt"
        ofdImportTDSFile.FilterIndex = 1
        If ofdImportTDSFile.ShowDialog = DialogResult.Cancel Then Exit Sub
        fileName = ofdImportTDSFile.FileName
        objReader = File.OpenText(ofdImportTDSFile.FileName)
        Dim Table As DataTable = New DataTable
        Dim sqlStr As String
        Dim TBLSearch As String
        DataGateway.CheckDatabaseConnection()
        ' Called before querying so the per-year table is in place before its schema is read.
        CheckTDSSalaryTDSComputationTable("")
        If Not blnIsMySql Then
            TBLSearch = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
        Else
            TBLSearch = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
        End If
        ' No stored row has ID -1, so this yields an empty table carrying the table's columns, to
        ' which the new rows are added.
        sqlStr = "Select * From " & TBLSearch & " Where ID =-1"

        Table = Connect.GetTable(sqlStr)
        Dim row As DataRow
        Dim intCount As Long
        Try
        Do Until objReader.EndOfStream
            TextLine = objReader.ReadLine()
            ' The first four lines (intCount 0 to 3) are skipped as header, so the fifth line is
            ' shown as record 1. Blank lines still advance intCount.
            If TextLine.Trim <> "" And intCount >= 4 Then
                ' Fields are read by fixed index up to 14, so each data line needs at least
                ' fifteen tab-separated fields; a shorter line throws, and Finally still closes
                ' the reader.
                strData = Split(TextLine, vbTab)
                ' Lets the status label repaint during long files.
                System.Windows.Forms.Application.DoEvents()
                lblStatus.Text = "Importing TDS Record :" & (intCount - 3).ToString
                row = Table.NewRow
                row("AssesseeNo") = Val(lblAssesseeNo.Text)
                row("Quarter") = cboQuarter.Text
                row("ReturnType") = cboReturnType.Text
                row("PAN") = strData(3)
                row("EmployeeName") = strData(4).Trim(CType("""", Char))
                row("EmpRefNo") = strData(5)
                Dim strSectionActual As String
                ' Only the first four characters of the section field are kept, after which
                ' surrounding double quotes are removed.
                strSectionActual = strData(6).Substring(0, 4).ToString.Trim(CType("""", Char))
                row("TDSSection") = strSectionActual
                ' Dates are stored only when they parse; otherwise the columns are left unset.
                If IsDate(strData(7)) Then row("PaymentDate") = strData(7)
                If IsDate(strData(8)) Then row("DeductionDate") = strData(8)
                row("AmountPaid") = Val(strData(9))
                row("TDS") = Val(strData(10))
                row("TotalTaxDeducted") = Val(strData(11))
                ' Column 11 of the file feeds both TotalTaxDeducted and TotalTDS.
                row("TotalTDS") = Val(strData(11))
                row("ReasonForDeduction") = strData(13).Substring(0, 1).ToString.Trim(CType("""", Char))
                row("CertNo") = strData(14)
                ' Rows with tax deducted start as deposited ('Y'), matching the rule used by the
                ' status menu item.
                If Val(row("TotalTDS")) > 0 Then
                    row("TDSYesNo") = "Y"
                Else
                    row("TDSYesNo") = "N"
                End If
                ' Net amount is paid minus total tax, e.g. 50000 paid and 5000 deducted gives
                ' 45000.
                row("AmtAfterTDS") = Val(strData(9)) - Val(strData(11))
                Table.Rows.Add(row)
            End If
            intCount = intCount + 1
        Loop
        Finally
            objReader.Close()
        End Try
        Connect.UpdateDataSet(sqlStr, Table)
        lblStatus.Text = "Imported TCS Record :" & (Table.Rows.Count).ToString
        MsgBox("Imported Successfully. Press F6 to refresh the Transactions", , "Result")
    End Sub

    ''' <summary>
    ''' Lists distinct branch, name and PAN combinations from the current quarter and return type
    ''' whose name and PAN are both missing, ignoring case, from the assessee's 24Q deductee master.
    ''' </summary>
    Private Sub GetUnknownDeductee()
        Dim cntr As Long
        Dim Table As DataTable = New DataTable
        Dim Row As DataRow
        Dim strDeductee() As String
        ReDim strDeductee(3)
        DataGateway.CheckDatabaseConnection()

        Dim sqlStr As String
        Dim TBLSearch As String
        CheckTDSSalaryTDSComputationTable("")
        If Not blnIsMySql Then
            TBLSearch = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
        Else
            TBLSearch = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
        End If
        ' SqlText escapes the combo texts; both subqueries use Upper on each side so the
        ' comparison ignores case.
        sqlStr = "Select Distinct Branch, EmployeeName, PAN From " & TBLSearch & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & _
        "  And Quarter='" & SqlText(cboQuarter.Text) & "'  And ReturnType='" & SqlText(cboReturnType.Text) & "' " & _
        " And Upper(EmployeeName) Not IN ( Select Upper(EmployeeName) From TDS_DeducteeDetails  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & _
        " And FormNo ='24Q') " & _
        " And Upper(PAN) Not IN( Select Upper(PAN) From TDS_DeducteeDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormNo ='24Q')"

        Table = Connect.GetTable(sqlStr)
        With sprMissingDeductee_Sheet1
            ' Clearing to zero first drops rows left from an earlier run.
            .RowCount = 0
            .RowCount = Table.Rows.Count

            For cntr = 0 To Table.Rows.Count - 1
                Row = Table.Rows.Item(cntr)
                ' The check fires on the last result, so the sheet ends one row longer than the
                ' result; with 3 results RowCount goes from 3 to 4 at cntr 2.
                If cntr >= .RowCount - 1 Then
                    .RowCount = (.RowCount + 1)
                End If
                ' Each found deductee starts checked, so pressing Add to Master without changes
                ' adds them all.
                .Cells(cntr, 0).Value = True
                .Cells(cntr, 1).Text = IIf(IsDBNull(Row("Branch")) = True, "", Row("Branch"))
                .Cells(cntr, 2).Text = IIf(IsDBNull(Row("EmployeeName")) = True, "", Row("EmployeeName"))
                .Cells(cntr, 3).Text = IIf(IsDBNull(Row("PAN")) = True, "", Row("PAN"))

            Next cntr
        End With
        ' The panel is shown, raised, and given a fixed position and size only when at least one
        ' unknown deductee was found.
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
    ''' Appends one TDS_DeducteeDetails row per checked line of the missing-deductee sheet and
    ''' writes them back through the same query used to load the table.
    ''' </summary>
    Private Sub btnAddToMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToMaster.Click
        Dim Table As DataTable = New DataTable
        Dim SqlStrPaymentDetail As String
        Dim Row As DataRow
        Dim intRow As Integer
        DataGateway.CheckDatabaseConnection()
        ' Rows matching this assessee and the literal PAN are loaded with the table's columns; new
        ' rows are appended to that table and the whole table is passed to UpdateDataSet.
        SqlStrPaymentDetail = "Select * From TDS_DeducteeDetails  " & _
        " Where AssesseeNo = " & Val(Me.lblAssesseeNo.Text) & " And PAN = '1234567890'"

        Table = Connect.GetTable(SqlStrPaymentDetail)


        For intRow = 0 To sprMissingDeductee_Sheet1.NonEmptyRowCount - 1
            If sprMissingDeductee_Sheet1.Cells(intRow, 0).Value = True Then
                Row = Table.NewRow
                Row("AssesseeNo") = Val(lblAssesseeNo.Text)
                Row("PANVerified") = 0
                Row("Branch") = sprMissingDeductee_Sheet1.Cells(intRow, 1).Text
                Row("DeducteeID") = ""
                Row("DeducteeName") = sprMissingDeductee_Sheet1.Cells(intRow, 2).Text
                Row("PAN") = sprMissingDeductee_Sheet1.Cells(intRow, 3).Text
                ' Status comes from column 4, which GetUnknownDeductee leaves unfilled, so it
                ' holds only what the user typed there.
                Row("Status") = sprMissingDeductee_Sheet1.Cells(intRow, 4).Text
                Row("Address1") = ""
                Row("Address2") = ""
                Row("Address3") = ""
                Row("Pin") = ""
                Row("DOB") = ""
                Row("Sex") = ""
                Row("Designation") = ""
                Row("JoiningDate") = ""
                Row("LeavingDate") = ""
                Row("ResStatus") = "Resident"
                ' FormNo '24Q' matches the filter in GetUnknownDeductee, so added employees no
                ' longer appear as unknown on the next import.
                Row("FormNo") = "24Q"
                Table.Rows.Add(Row)
            End If
        Next

        Connect.UpdateDataSet(SqlStrPaymentDetail, Table)

        MsgBox("Added to Master Successfully", vbInformation)
        ' The panel is hidden only after a successful save; Cancel hides it without writing.
        grpAddToMaster.Visible = False
    End Sub


    Private Sub btnCancelAddToMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelAddToMaster.Click
        grpAddToMaster.Visible = False
    End Sub


    ''' <summary>
    ''' The hover and normal looks are both taken from the image control on frmAssesseeIndex.
    ''' </summary>
    Private Sub btnAddToMaster_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddToMaster.MouseHover
        btnAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnAddToMaster_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddToMaster.MouseLeave
        btnAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Copies the bundled workbook from the Reports folder under the startup path, overwriting any
    ''' existing file at the target. When the workbook is absent, a download address is opened with
    ''' the system's default handler instead.
    ''' </summary>
    Private Sub DownloadSaveForm138TDSTemplateFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadSaveForm138TDSTemplateFileToolStripMenuItem.Click
        Dim itrTemplate = System.Windows.Forms.Application.StartupPath & "\Reports\FormNo138_24Q.xlsx"
        If System.IO.File.Exists(itrTemplate) Then
            Using saveFileDialog As New SaveFileDialog()
                saveFileDialog.Filter = "Excel Files (*.xlsx)|*.xlsx"
                saveFileDialog.FileName = "FormNo138_24Q.xlsx"
                If saveFileDialog.ShowDialog() = DialogResult.OK Then
                    System.IO.File.Copy(itrTemplate, saveFileDialog.FileName, True)
                    ShowMessage("File saved successfully.")
                End If
            End Using
        Else
            Process.Start("https://downloads.example/Temp/TDSTemplatesTY2026.zip")
        End If
    End Sub

    ''' <summary>
    ''' Runs only when TaxProToolEnabled is 1. It gets a token for the deductor's TAN and password;
    ''' without one it falls back to the clsITD portal login with challan details from
    ''' sprChallan_Sheet1, otherwise it downloads the challan status file and offers to save it.
    ''' </summary>
    Private Async Sub DownloadCISFileV2()
        Cursor = Cursors.WaitCursor
        Try
            If TaxProToolEnabled = 1 Then
                Dim TPToken As New TPITTDSTools.TxnRespWithReferenceID
                TPToken = Await GetTPToken(frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lnAssesseeNo)
                ITAToken = TPToken.AT
                ' Resets the cursor before the fallback path, which may open its own interface;
                ' Finally resets it again on every exit, including Exit Sub.
                Cursor = Cursors.Default
                If String.IsNullOrEmpty(ITAToken) Then
                    Dim objITD As New clsITD
                    Dim strChallanDetail = objITD.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorp")
                    objITD.loginITD("24QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, strChallanDetail)
                    Exit Sub
                End If
                ' Requests the challan status file for the TAN from 1 April of the form's FY up
                ' to today.
                Dim TCSResult As TPITTDSTools.TxnResp = Await TaxProUtility.DownloadCSI(frmAssesseeIndex.txtTAN.Text, ITAToken, frmAssesseeIndex.txtTAN.Text, Strings.Left(lblFY.Text, 4) & "-04-01", Date.Today.ToString("yyyy-MM-dd"))
                If TCSResult.IsSuccess = True Then
                    Dim csiPath As New SaveFileDialog
                    csiPath.Filter = "Challan Files|*.csi|All Files|*.*"
                    ' Default file name is the TAN plus today's date as ddMMyy with a .csi
                    ' extension.
                    csiPath.FileName = frmAssesseeIndex.txtTAN.Text & Date.Today.ToString("ddMMyy") & ".csi"
                    If csiPath.ShowDialog = DialogResult.OK Then
                        ' The response text is written as is; on failure the same text is shown as
                        ' the message.
                        IO.File.WriteAllText(csiPath.FileName, TCSResult.TxnOutcome)
                        ShowMessage("Challan FIle Saved Successfully")
                    End If
                Else
                    ShowMessage(TCSResult.TxnOutcome)
                End If
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            System.Windows.Forms.MessageBox.Show(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds a comma-separated ID list from numbers only: each piece goes through Val and CLng,
    ''' so "12, 7x, abc" becomes "12, 7, 0". A value beyond the Long range raises an error from
    ''' CLng.
    ''' </summary>
    Private Function NumericIdList(ByVal ids As String) As String
        Dim parts() As String = ids.Split(","c)
        For i As Integer = 0 To parts.Length - 1
            parts(i) = CLng(Val(parts(i))).ToString()
        Next
        Return String.Join(", ", parts)
    End Function

    ''' <summary>
    ''' Doubles single quotes, so O'Neil becomes O''Neil. For MySQL, backslashes are doubled first,
    ''' because that database treats them as escapes inside string literals.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Dim s As String = value
        If blnIsMySql Then s = s.Replace("\", "\\")
        Return s.Replace("'", "''")
    End Function

End Class
