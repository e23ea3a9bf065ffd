' Adds import, bulk-update and template-download actions to the non-salary TDS transaction form.
' Two bulk menu actions walk the transaction grid, collect row IDs from column 0 and run UPDATE
' statements against the tax-year transaction table, then reload the grid with LoadAllTransaction.
' They use only the rows that pass the grid's filter, or every non-empty row when no filter
' applies. The Form140 import reads a tab-delimited text file, turns each data line into a new
' DataRow and saves the batch in one Connect.UpdateDataSet call; its menu handler then calls
' GetUnknownDeductee and LoadDeducteeMaster. An entry-grid change handler keeps two summary cells
' in step with the values typed, and a download action hands out the bundled Excel template.
Imports System.IO
Imports System.Text.RegularExpressions
Imports FarPoint.Win.Spread
Imports VB = Microsoft.VisualBasic

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These three calls run in order after the import returns, so the deductee lookups see
    ''' whatever rows the import added; the success message shows whatever the import did.
    ''' </summary>
    Private Sub ImportTDSTemplateTextTabDelimitedFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportTDSTemplateTextTabDelimitedFileToolStripMenuItem.Click
        ImportTabDelimitedFile()
        GetUnknownDeductee()
        LoadDeducteeMaster()
        MsgBox("Imported Successfully. Press F6 to refresh the Transactions", MsgBoxStyle.OkOnly, "Result")
    End Sub


    ''' <summary>
    ''' Marks each listed transaction 'Y' or 'N' in TDSYesNo, choosing by whether column 13 of its
    ''' grid row holds a positive number, in at most two UPDATE statements.
    ''' </summary>
    Private Sub SetStatusWhetherTaxDepositeDefaultYesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetStatusWhetherTaxDepositeDefaultYesToolStripMenuItem.Click
        Dim strQuery As String
        ' Any runtime error jumps to PROC_ERR, which shows Err.Description and leaves through
        ' PROC_EXIT, so no partial work is retried.
        On Error GoTo PROC_ERR

        ' Both combos must have a selection, because the grid contents being updated depend on
        ' them.
        If (cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1) Then
            MsgBox("First Select the Quarter and ReturnType for which you want Update TDS Deposite Status", MsgBoxStyle.Information)
            Exit Sub
        End If

        'get filtered rows
        Dim rowFilter As HideRowFilter
        rowFilter = sprTransDetails_Sheet1.RowFilter
        ' The intersected filtered-in rows are the rows visible under every active column filter;
        ' when this is Nothing, the loops below fall back to all non-empty rows.
        Dim intFilteredRows() As Integer = rowFilter.GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Update TDS Deposite Status of all record for selected criterion.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim strFormID As String = "", strNotDepsitedID As String = ""
            Dim strTableName As String

            If intFilteredRows Is Nothing Then
                For intRow As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    ' Val of a blank or non-numeric cell gives 0, so such rows go to the 'N' list.
                    ' For example, rows with IDs 5 and 9 holding 150 and 0 give strFormID "5" and
                    ' strNotDepsitedID "9".
                    If Val(sprTransDetails_Sheet1.Cells(intRow, 13).Value) > 0 Then
                        If strFormID = "" Then
                            strFormID = sprTransDetails_Sheet1.Cells(intRow, 0).Text
                        Else
                            strFormID = strFormID & ", " & sprTransDetails_Sheet1.Cells(intRow, 0).Text
                        End If
                    Else
                        If strNotDepsitedID = "" Then
                            strNotDepsitedID = sprTransDetails_Sheet1.Cells(intRow, 0).Text
                        Else
                            strNotDepsitedID = strNotDepsitedID & ", " & sprTransDetails_Sheet1.Cells(intRow, 0).Text
                        End If
                    End If
                Next
            Else
                ' Walks the filtered row indexes rather than sheet positions, so hidden rows are
                ' left out of both lists.
                For intRow As Integer = 0 To intFilteredRows.Length - 1
                    If Val(sprTransDetails_Sheet1.Cells(intFilteredRows(intRow), 13).Value) > 0 Then
                        If strFormID = "" Then
                            strFormID = sprTransDetails_Sheet1.Cells(intFilteredRows(intRow), 0).Text
                        Else
                            strFormID = strFormID & ", " & sprTransDetails_Sheet1.Cells(intFilteredRows(intRow), 0).Text
                        End If
                    Else
                        If strNotDepsitedID = "" Then
                            strNotDepsitedID = sprTransDetails_Sheet1.Cells(intFilteredRows(intRow), 0).Text
                        Else
                            strNotDepsitedID = strNotDepsitedID & ", " & sprTransDetails_Sheet1.Cells(intFilteredRows(intRow), 0).Text
                        End If
                    End If
                Next
            End If

            ' Strips every character except digits, commas and spaces, so the lists can only hold
            ' numeric IDs such as "12, 15" before they are placed inside IN(...).
            strFormID = Regex.Replace(strFormID, "[^0-9, ]", "")
            strNotDepsitedID = Regex.Replace(strNotDepsitedID, "[^0-9, ]", "")

            ' Square brackets quote the table name for the non-MySQL back end and backticks for
            ' MySQL; each tax year has its own table.
            If Not TaxPro_TDS.blnIsMySql Then
                strTableName = "[TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "]"
            Else
                strTableName = "`TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "`"
            End If

            ' Each UPDATE runs only when its list is non-empty, since IN() with nothing inside
            ' would be invalid SQL.
            If strFormID <> "" Then
                strQuery = "Update " & strTableName & " Set TDSYesNo ='Y' Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ID IN(" & strFormID & ")"
                Connect.RunSql(strQuery)
            End If

            If strNotDepsitedID <> "" Then
                strQuery = "Update " & strTableName & " Set TDSYesNo ='N' Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ID IN(" & strNotDepsitedID & ")"
                Connect.RunSql(strQuery)
            End If

            ' Reloads the grid so the new TDSYesNo values show before the confirmation.
            LoadAllTransaction(False)
            MsgBox("Whether TDS Deposited Status Updated Successfully.", MsgBoxStyle.OkOnly)
        End If
PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frm140_NonSalaryTDS : SetStatusWhetherTaxDepositeDefaultYesToolStripMenuItem_Click " & vbCrLf & Err.Description, vbInformation)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Blanks DeductionDate for listed transactions whose column 10 value is zero, running a single
    ''' UPDATE.
    ''' </summary>
    Private Sub ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem.Click
        Dim strQuery As String
        On Error GoTo PROC_ERR

        If (cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1) Then
            MsgBox("First Select the Quarter and ReturnType for which you want Update TDS Deposite Status", MsgBoxStyle.Information)
            Exit Sub
        End If

        'get filtered rows
        Dim rowFilter As HideRowFilter
        rowFilter = sprTransDetails_Sheet1.RowFilter
        Dim intFilteredRows() As Integer = rowFilter.GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Clear Date of Deduction if TDS is not deducte.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim strFormID As String = ""
            Dim strTableName As String

            If intFilteredRows Is Nothing Then
                For intRow As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                    ' For a Revised return, only rows whose column 1 reads "Add" qualify; for any
                    ' other return type every row with a zero in column 10 does.
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(intRow, 1).Text = "Add" And Val(sprTransDetails_Sheet1.Cells(intRow, 10).Text) = 0 Then
                            If strFormID = "" Then
                                strFormID = sprTransDetails_Sheet1.Cells(intRow, 0).Text
                            Else
                                strFormID = strFormID & ", " & sprTransDetails_Sheet1.Cells(intRow, 0).Text
                            End If
                        End If
                    Else
                        If Val(sprTransDetails_Sheet1.Cells(intRow, 10).Text) = 0 Then
                            If strFormID = "" Then
                                strFormID = sprTransDetails_Sheet1.Cells(intRow, 0).Text
                            Else
                                strFormID = strFormID & ", " & sprTransDetails_Sheet1.Cells(intRow, 0).Text
                            End If
                        End If
                    End If

                Next
            Else
                ' Same choice as above, applied only to the rows that pass the grid filter.
                For intRow As Integer = 0 To intFilteredRows.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(intFilteredRows(intRow), 1).Text = "Add" And Val(sprTransDetails_Sheet1.Cells(intFilteredRows(intRow), 10).Text) = 0 Then
                            If strFormID = "" Then
                                strFormID = sprTransDetails_Sheet1.Cells(intFilteredRows(intRow), 0).Text
                            Else
                                strFormID = strFormID & ", " & sprTransDetails_Sheet1.Cells(intFilteredRows(intRow), 0).Text
                            End If
                        End If
                    Else
                        If Val(sprTransDetails_Sheet1.Cells(intFilteredRows(intRow), 10).Text) = 0 Then
                            If strFormID = "" Then
                                strFormID = sprTransDetails_Sheet1.Cells(intFilteredRows(intRow), 0).Text
                            Else
                                strFormID = strFormID & ", " & sprTransDetails_Sheet1.Cells(intFilteredRows(intRow), 0).Text
                            End If
                        End If
                    End If
                Next
            End If

            strFormID = Regex.Replace(strFormID, "[^0-9, ]", "")

            If strFormID <> "" Then

                If strFormID <> "" Then
                    If Not TaxPro_TDS.blnIsMySql Then
                        strTableName = "[TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "]"
                    Else
                        strTableName = "`TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "`"
                    End If
                    ' The extra TotalTDS = 0 condition means the database also checks the amount,
                    ' so a listed row whose stored TotalTDS is non-zero keeps its date.
                    strQuery = "Update " & strTableName & " Set DeductionDate ='' Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ID IN(" & strFormID & ") And TotalTDS = 0"
                    Connect.RunSql(strQuery)
                End If

            End If

            ' The grid reloads and the message shows even when no row qualified and no UPDATE ran.
            LoadAllTransaction(False)
            MsgBox("Date of Deduction Clear Successfully.", MsgBoxStyle.OkOnly)
        End If
PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frm140_NonSalaryTDS : SetStatusWhetherTaxDepositeDefaultYesToolStripMenuItem_Click " & vbCrLf & Err.Description, vbInformation)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Recalculates the two summary cells in column 5 on every edit of the entry sheet. For
    ''' example, 100, 20 and 30 in rows 3 to 5 of column 3 give 150 in (0,5), and 500 in (4,1) gives
    ''' 350 in (1,5).
    ''' </summary>
    Private Sub sprEntry_Change(sender As Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprEntry.Change
        Dim TotalTDSDeposited, SecuritiesTransaction, TobaccoTransaction As Double
        ' A DBNull cell counts as 0; Val also turns blank or non-numeric text into 0.
        TotalTDSDeposited = If(IsDBNull(sprEntry_Sheet1.Cells(3, 3).Value), 0, Val(sprEntry_Sheet1.Cells(3, 3).Value))
        SecuritiesTransaction = If(IsDBNull(sprEntry_Sheet1.Cells(4, 3).Value), 0, Val(sprEntry_Sheet1.Cells(4, 3).Value))
        TobaccoTransaction = If(IsDBNull(sprEntry_Sheet1.Cells(5, 3).Value), 0, Val(sprEntry_Sheet1.Cells(5, 3).Value))

        Dim TotalTaxationSch1 As Double = If(IsDBNull(sprEntry_Sheet1.Cells(4, 1).Value), 0, Val(sprEntry_Sheet1.Cells(4, 1).Value))


        sprEntry_Sheet1.Cells(0, 5).Value = TotalTDSDeposited + SecuritiesTransaction + TobaccoTransaction
        sprEntry_Sheet1.Cells(1, 5).Value = TotalTaxationSch1 - (TotalTDSDeposited + SecuritiesTransaction + TobaccoTransaction)
    End Sub

    ''' <summary>
    ''' Unlike the other import handler, no message is shown here because
    ''' ImportForm140TabDelimitedFile shows its own on success.
    ''' </summary>
    Private Sub ImportForm140TDSTemplateTextTabDelimitedFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportForm140TDSTemplateTextTabDelimitedFileToolStripMenuItem.Click
        ImportForm140TabDelimitedFile()
        GetUnknownDeductee()
        LoadDeducteeMaster()
    End Sub

    Private Sub ImportForm140TabDelimitedFile()
        Dim strFileName As String
        Dim sr As StreamReader
        Dim lngLineCnt As Long, strStr As String
        Dim strArray(100) As String

        Dim openFile As New OpenFileDialog
        openFile.Filter = "TDS Tab Delimited Files (*.txt)| *.txt"
        openFile.FilterIndex = 1
        ' Cancelling returns before the file is opened, so the Finally block below never sees an
        ' unopened reader.
        If openFile.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        strFileName = openFile.FileName()

        sr = File.OpenText(openFile.FileName)
        ' The Finally closes the reader whether the import finishes or throws.
        Try

        Dim dtAllTransaction As New DataTable

        DataGateway.CheckDatabaseConnection()
        CheckTDSNonSalaryTDSTransactionTable("")

        Dim drAllTransaction As DataRow
        Dim strQuery, strFromTable As String
        If Not TaxPro_TDS.blnIsMySql Then
            strFromTable = "[TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "]"
        Else
            strFromTable = "`TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "`"
        End If
        ' This query supplies the column layout used by NewRow, and the same query is handed to
        ' UpdateDataSet at the end to save the added rows.
        strQuery = "Select * From " & strFromTable & " Where ID =-1"
        dtAllTransaction = Connect.GetTable(strQuery)

        While sr.EndOfStream = False
            strStr = sr.ReadLine
            ' lngLineCnt starts at 0, so the first four lines (0 to 3) are skipped as header
            ' lines; blank lines are skipped but still counted.
            If strStr.Trim <> "" And lngLineCnt >= 4 Then
                strArray = Split(strStr, vbTab, , CompareMethod.Binary)

                ' DoEvents lets the status label repaint while a long file is read.
                Application.DoEvents()

                ' The displayed record number is the zero-based line index minus 3, so line index
                ' 4 shows record 1; skipped blank lines still advance it.
                lblStatus.Text = "Importing TDS Record :" & (lngLineCnt - 3).ToString
                Dim dblTDS As Double = 0
                Dim dblPaidCredited As Double = 0
                Dim strDeducteeStatus As String
                Dim strPAN As String = ""
                Dim blnAllPANZero As Boolean = False

                drAllTransaction = dtAllTransaction.NewRow
                drAllTransaction("AssesseeNo") = Val(lblAssesseeNo.Text)
                drAllTransaction("Quarter") = cboQuarter.Text
                drAllTransaction("ReturnType") = cboReturnType.Text
                ' Fields are read by fixed tab positions, and surrounding double quotes are
                ' trimmed from the text fields.
                drAllTransaction("PAN") = strArray(3).ToString.Trim(Chr(34))
                strPAN = strArray(3).ToString.Trim(Chr(34))
                drAllTransaction("DeducteeName") = strArray(4).ToString.Trim(Chr(34))

                ' Only the first four characters of the section field are kept, so "ABCD-xyz"
                ' becomes "ABCD" for the lookup by ReturnSecCode below.
                Dim strSection As String = strArray(5).ToString.Trim(Chr(34)).Substring(0, 4).ToString

                ' When lstSecMaster is empty or has no match, the section and nature-of-payment
                ' columns are left unset for this row.
                If lstSecMaster.Count > 0 Then
                    Dim secMasterModel = lstSecMaster.FirstOrDefault(Function(x) x.ReturnSecCode = strSection)
                    If secMasterModel IsNot Nothing Then
                    Dim tdsSection As String = secMasterModel.TDSSection
                    Dim natureOfPayment As String = secMasterModel.NatureOfPayment
                    Dim returnSecCode As String = secMasterModel.ReturnSecCode
                    drAllTransaction("TDSSection") = returnSecCode
                    drAllTransaction("NatureOfPayment") = natureOfPayment
                    drAllTransaction("ReturnSecCode") = returnSecCode
                    End If
                End If

                ' Dates that parse are stored as text in dd/MM/yyyy form; anything unparseable
                ' becomes an empty string.
                If IsDate(strArray(6).ToString) Then
                    drAllTransaction("PaymentDate") = CDate(strArray(6).ToString).ToString("dd/MM/yyyy")
                Else
                    drAllTransaction("PaymentDate") = ""
                End If
                drAllTransaction("AmountPaid") = Val(strArray(7).ToString)
                dblPaidCredited = Val(strArray(7).ToString)
                drAllTransaction("AmtSec194N") = Val(strArray(8).ToString)
                drAllTransaction("AmtSec194NF20L") = Val(strArray(9).ToString)
                drAllTransaction("TDS") = Val(strArray(10).ToString)
                dblTDS = dblTDS + Val(strArray(10).ToString)
                drAllTransaction("TotalTDS") = dblTDS
                ' Net amount is paid minus TDS, so 10000 paid with 1000 deducted stores 9000.
                drAllTransaction("AmtAfterTDS") = dblPaidCredited - dblTDS
                If IsDate(strArray(12).ToString) Then
                    drAllTransaction("DeductionDate") = CDate(strArray(12).ToString).ToString("dd/MM/yyyy")
                Else
                    drAllTransaction("DeductionDate") = ""
                End If
                ' A blank column 14 means the rate in column 13 goes to Rate; otherwise it goes to
                ' ManualRate, and the other field is left empty.
                If Trim(strArray(14).ToString) = "" Then
                    drAllTransaction("Rate") = Val(strArray(13).ToString)
                    drAllTransaction("ManualRate") = ""
                Else
                    drAllTransaction("ManualRate") = Val(strArray(13).ToString)
                    drAllTransaction("Rate") = ""
                End If
                ' Only the first character of column 14 is stored as the reason.
                drAllTransaction("ReasonForDeduction") = VB.Left(strArray(14).ToString, 1)
                drAllTransaction("CertNo") = strArray(15).ToString
                drAllTransaction("UIDNo") = strArray(16).ToString
                ' TDSYesNo follows the imported amount, 'Y' when the TDS is positive and 'N' for
                ' zero or less.
                If Val(dblTDS) > 0 Then
                    drAllTransaction("TDSYesNo") = "Y"
                Else
                    drAllTransaction("TDSYesNo") = "N"
                End If
                ' New rows start with no challan, marked NotPrepared and tagged to challan ID 0.
                drAllTransaction("ChallanStatus") = "NotPrepared"
                drAllTransaction("TagedChallanID") = 0

                ' The fourth PAN character picks the deductee code, 1 for "C" and 2 for anything
                ' else, including short or blank PANs.
                If Mid(strPAN, 4, 1) = "C" Then
                    drAllTransaction("DeducteeCode") = 1
                Else
                    drAllTransaction("DeducteeCode") = 2
                End If
                ' The status is derived only for a 10-character trimmed PAN, from its fourth
                ' character; unknown letters and other lengths leave it empty.
                If Len(Trim(strPAN)) = 10 Then
                    Select Case Mid(Trim(strPAN), 4, 1)
                        Case "P"
                            strDeducteeStatus = "Individual"
                        Case "H"
                            strDeducteeStatus = "HUF"
                        Case "C"
                            strDeducteeStatus = "Private Company"
                        Case "J"
                            strDeducteeStatus = "Artificial Juridical Person"
                        Case "F"
                            strDeducteeStatus = "Firm"
                        Case "A"
                            strDeducteeStatus = "AOP"
                        Case "T"
                            strDeducteeStatus = "AOP (Trusts)"
                        Case "B"
                            strDeducteeStatus = "BOI"
                        Case "L"
                            strDeducteeStatus = "Local Authority"
                        Case Else
                            strDeducteeStatus = ""
                    End Select
                Else
                    strDeducteeStatus = ""
                End If
                drAllTransaction("DeducteeStatus") = strDeducteeStatus
                ' Every imported row is marked Resident, with the record number and PAN flag
                ' fields left empty.
                drAllTransaction("ResStatus") = "Resident"
                drAllTransaction("DeducteeRecNo") = ""
                drAllTransaction("PANFlag") = ""
                drAllTransaction("Pancounter") = ""
                drAllTransaction("Branch") = cboBranch.Text
                dtAllTransaction.Rows.Add(drAllTransaction)
            End If
            lngLineCnt = lngLineCnt + 1
        End While
        ' All collected rows are saved together after the whole file is read, so an error while
        ' reading lines stops before anything is written.
        Connect.UpdateDataSet(strQuery, dtAllTransaction)
        lblStatus.Text = "Imported TDS Record :" & dtAllTransaction.Rows.Count.ToString()

        MsgBox("Imported Successfully. Press F6 to refresh the Transactions", MsgBoxStyle.OkOnly, "Result")
        Finally
            sr.Close()
        End Try
    End Sub

    Private Sub DownloadSaveForm140TDSTemplateFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadSaveForm140TDSTemplateFileToolStripMenuItem.Click
        ' The template is looked up in the Reports folder under the application's startup path.
        Dim sourceFilePath As String = Application.StartupPath & "\Reports\FormNo140_26Q.xlsx"

        ' Check if the file exists before performing the operation
        If File.Exists(sourceFilePath) Then
            Using saveFileDialog As New System.Windows.Forms.SaveFileDialog()
                ' Set the filter for the file type
                saveFileDialog.Filter = "Excel Files (*.xlsx)|*.xlsx"
                ' Suggests the same file name as the bundled template; the copy below overwrites
                ' any existing file at the chosen path.
                saveFileDialog.FileName = "FormNo140_26Q.xlsx"

                ' Show the save dialog and get the selected file path
                If saveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' Copy the file to the selected location
                    File.Copy(sourceFilePath, saveFileDialog.FileName, True)
                    TaxPro_TDS.ShowMessage("File saved successfully.")
                End If
            End Using
        Else
            ' When no local template exists, the template archive is opened through the shell,
            ' which for a web address normally means the default browser.
            Process.Start("https://products.example/Temp/TDSTemplatesTY2026.zip")
        End If


    End Sub

End Class
