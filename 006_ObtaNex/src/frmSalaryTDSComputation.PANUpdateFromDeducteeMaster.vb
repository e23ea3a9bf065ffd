' Adds menu and event handlers to the salary TDS form. They copy PAN from the deductee master into
' grid transactions, fill and react to a receiving-bank dropdown in the challan grid, open a web
' page with the TAN filled in, fill a reason and certificate number into the entry sheet, and
' check period dates against the chosen quarter. Both PAN handlers build a comma-separated ID list
' from the transaction grid, turn it into one UPDATE joined on employee name and assessee, and run
' it only after a format check. FillBankCombo loads bank rows into the shared dtBank table and a
' combo on challan column 29. The ComboSelChange handler looks up the chosen ID in that same table
' to set the BSR code, while blnFillBankCombo keeps it quiet during a rebuild.
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Text.RegularExpressions
Imports FarPoint.Win
Imports Syncfusion.Pdf
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI
Imports Newtonsoft.Json

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

#Region "Bind PAN with Deductee Master"
    ''' <summary>
    ''' Gathers the IDs of selected transaction rows and copies each one's PAN from the deductee
    ''' master row with the same name and assessee, for form 24Q. If no cells are selected, nothing
    ''' is gathered, and after a Yes answer the method ends without a reload or message.
    ''' </summary>
    Private Sub UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Click
        On Error GoTo Err_Handler

        Dim strTrans As String
        Dim IncludeRecord As Boolean
        Dim strSQL As String

        ' Both a quarter and a return type must be chosen; the return type decides below whether
        ' rows are limited by column 1.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            GoTo Exit_PROC
        End If

        Dim RowFilter = DirectCast(sprTransDetails_Sheet1.RowFilter, HideRowFilter)
        ' GetIntersectedFilteredInRows gives the row indexes that pass the sheet's filter. When it
        ' returns Nothing, the code treats that as no filter and walks rows 0 to NonEmptyRowCount
        ' - 1 instead.
        Dim intFilter() As Integer = DirectCast(RowFilter, DefaultRowFilter).GetIntersectedFilteredInRows()

        ' Answering No leaves the grid and the database as they were.
        If MsgBox("Do you want to Update PAN as per the Name from Deductee Master for the Selected Records.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            strTrans = ""
            ' A block selection or any other selection lets the gathering run; which rows count is
            ' then decided per row by IsAnyCellInRowSelected.
            If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
                If intFilter Is Nothing Then
                    For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) = True Then
                            ' For a Revised return only rows whose column 1 reads "Add" are taken;
                            ' any other return type takes every selected row. Column 0 holds the
                            ' ID, joined with ", ", so selected rows with IDs 12, 15 and 19 give
                            ' "12, 15, 19".
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                                    If strTrans = "" Then
                                        strTrans = sprTransDetails_Sheet1.Cells(i, 0).Text
                                    Else
                                        strTrans = strTrans & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                    End If
                                End If
                            Else
                                If strTrans = "" Then
                                    strTrans = sprTransDetails_Sheet1.Cells(i, 0).Text
                                Else
                                    strTrans = strTrans & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                End If
                            End If
                        End If
                    Next
                Else
                    ' Same gathering, but only over rows that pass the filter, so selected rows
                    ' hidden by the filter are left out.
                    For i As Integer = 0 To intFilter.Length - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intFilter(i)) = True Then
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(intFilter(i), 1).Text = "Add" Then
                                    If strTrans = "" Then
                                        strTrans = sprTransDetails_Sheet1.Cells(intFilter(i), 0).Text
                                    Else
                                        strTrans = strTrans & ", " & sprTransDetails_Sheet1.Cells(intFilter(i), 0).Text
                                    End If
                                End If
                            Else
                                If strTrans = "" Then
                                    strTrans = sprTransDetails_Sheet1.Cells(intFilter(i), 0).Text
                                Else
                                    strTrans = strTrans & ", " & sprTransDetails_Sheet1.Cells(intFilter(i), 0).Text
                                End If
                            End If
                        End If
                    Next
                End If

                If strTrans <> "" Then
                    Dim strTransTABLEName As String
                    ' Both keep the year's dash and quote the name, as the form creates the table.
                    ' For lblFY "2024-25" that gives [TDS_SalaryTDSTransaction_2024-25] or
                    ' `TDS_SalaryTDSTransaction_2024-25`.
                    If blnIsMySql = False Then
                        strTransTABLEName = "[TDS_SalaryTDSTransaction_" & lblFY.Text & "]"
                    Else
                        strTransTABLEName = "`TDS_SalaryTDSTransaction_" & lblFY.Text & "`"
                    End If

                    Dim strDeducteeTABLEName As String
                    strDeducteeTABLEName = "TDS_DeducteeDetails"

                    ' SQL Server gets UPDATE [table] SET [table].PAN = TDS_DeducteeDetails.PAN
                    ' FROM TDS_DeducteeDetails WHERE ..., and MySQL gets the multi-table form
                    ' UPDATE `table`, TDS_DeducteeDetails SET ... WHERE .... A row changes only
                    ' when EmployeeName equals DeducteeName, both AssesseeNo values agree with
                    ' each other and with lblAssesseeNo, FormNo is '24Q' and the ID is in the
                    ' list. Transactions with no matching deductee keep their PAN.
                    strSQL = "Update " & strTransTABLEName & IIf(blnIsMySql, ", " & strDeducteeTABLEName, "") & " Set " & strTransTABLEName & ".PAN =" & strDeducteeTABLEName & ".PAN" & IIf(blnIsMySql, "", " From " & strDeducteeTABLEName) _
                    & " Where " & strTransTABLEName & ".EmployeeName = " & strDeducteeTABLEName & ".DeducteeName   and " & strTransTABLEName & ".AssesseeNo = " & strDeducteeTABLEName & ".AssesseeNo   And " & strDeducteeTABLEName & ".FormNo ='24Q'   And " & strTransTABLEName & ".AssesseeNo =" & lblAssesseeNo.Text & " And " & strTransTABLEName & ".ID IN(" & strTrans & ")"
                    ' strTrans and lblAssesseeNo go into the SQL text unquoted, so the statement
                    ' runs only when the list holds nothing but digits, commas and spaces and the
                    ' assessee number is numeric. One cell reading "12a" makes the whole list fail
                    ' and nothing is updated. And does not short-circuit here, so both tests are
                    ' evaluated.
                    If Regex.IsMatch(strTrans, "^[0-9, ]+$") And IsNumeric(lblAssesseeNo.Text) Then
                        RunSql(strSQL)
                    End If

                End If
                ' Reached whenever a selection existed, even if no ID was gathered or the check
                ' skipped the update, so the reload and the message follow every confirmed run
                ' with a selection.
                LoadAllTransaction(False)
                MsgBox("PAN Updated for the selected records from Deductee Master", MsgBoxStyle.OkOnly)
            End If
        End If

Exit_PROC:
        Exit Sub

Err_Handler:
        ' Any runtime error in the method lands here; the message names the method, and Resume
        ' Exit_PROC clears the error and leaves.
        MsgBox("Error at frmSalaryTDSComputation : UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_PROC
    End Sub
    ''' <summary>
    ''' Runs the same update as the selected-rows handler, but takes every grid row, or every row
    ''' passing the filter, regardless of selection. For a Revised return only "Add" rows are still
    ''' taken.
    ''' </summary>
    Private Sub UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Click
        On Error GoTo Err_Handler

        Dim strTrans As String
        Dim strSQL As String

        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            GoTo Exit_PROC
        End If


        Dim RowFilter = DirectCast(sprTransDetails_Sheet1.RowFilter, HideRowFilter)
        Dim intFilter() As Integer = DirectCast(RowFilter, DefaultRowFilter).GetIntersectedFilteredInRows()

        ' Declining ends the method with nothing changed.
        If MsgBox("Do you want to Update PAN as per the Name from Deductee Master for the All Records for Selected Criterion", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            strTrans = ""
            If intFilter Is Nothing Then
                For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                            If strTrans = "" Then
                                strTrans = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                strTrans = strTrans & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                        End If
                    Else
                        If strTrans = "" Then
                            strTrans = sprTransDetails_Sheet1.Cells(i, 0).Text
                        Else
                            strTrans = strTrans & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If
                    End If
                Next
            Else
                ' With a filter in force, only the row indexes it lets through are read, so hidden
                ' rows are never updated.
                For i As Integer = 0 To intFilter.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(intFilter(i), 1).Text = "Add" Then
                            If strTrans = "" Then
                                strTrans = sprTransDetails_Sheet1.Cells(intFilter(i), 0).Text
                            Else
                                strTrans = strTrans & ", " & sprTransDetails_Sheet1.Cells(intFilter(i), 0).Text
                            End If
                        End If
                    Else
                        If strTrans = "" Then
                            strTrans = sprTransDetails_Sheet1.Cells(intFilter(i), 0).Text
                        Else
                            strTrans = strTrans & ", " & sprTransDetails_Sheet1.Cells(intFilter(i), 0).Text
                        End If
                    End If
                Next
            End If

            ' With no row gathered, for example a Revised return without any "Add" rows, no SQL is
            ' built, but the reload and message below still run.
            If strTrans <> "" Then
                Dim strTransTABLEName As String
                If blnIsMySql = False Then
                    strTransTABLEName = "[TDS_SalaryTDSTransaction_" & lblFY.Text & "]"
                Else
                    strTransTABLEName = "`TDS_SalaryTDSTransaction_" & lblFY.Text & "`"
                End If

                Dim strDeducteeTABLEName As String
                strDeducteeTABLEName = "TDS_DeducteeDetails"

                ' Builds the same statement as the selected-rows handler; a change to the join,
                ' the form number or the table names has to be made in both places.
                strSQL = "Update " & strTransTABLEName & IIf(blnIsMySql, ", " & strDeducteeTABLEName, "") & " Set " & strTransTABLEName & ".PAN =" & strDeducteeTABLEName & ".PAN" & IIf(blnIsMySql, "", " From " & strDeducteeTABLEName) _
                & " Where " & strTransTABLEName & ".EmployeeName = " & strDeducteeTABLEName & ".DeducteeName   and " & strTransTABLEName & ".AssesseeNo = " & strDeducteeTABLEName & ".AssesseeNo   And " & strDeducteeTABLEName & ".FormNo ='24Q'   And " & strTransTABLEName & ".AssesseeNo =" & lblAssesseeNo.Text & " And " & strTransTABLEName & ".ID IN(" & strTrans & ")"
                If Regex.IsMatch(strTrans, "^[0-9, ]+$") And IsNumeric(lblAssesseeNo.Text) Then
                    RunSql(strSQL)
                End If

            End If
            LoadAllTransaction(False)
            MsgBox("PAN Updated for the selected records from Deductee Master", MsgBoxStyle.OkOnly)
        End If

Exit_PROC:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmSalaryTDSComputation : UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_PROC

    End Sub
#End Region
#Region "Receiving BanK Autocomplete"
    ''' <summary>
    ''' Reads every bank row into the form-level dtBank and makes column 29 of the challan sheet an
    ''' editable, auto-completing combo. Its visible items are branch names and its item data are
    ''' IDs. blnFillBankCombo is set at the start and cleared at Exit_Sub, which both the normal
    ''' path and the error path pass through.
    ''' </summary>
    Private Sub FillBankCombo()
        On Error GoTo Err_Handler

        Dim strSQL As String = ""
        Dim i As Integer = 0
        blnFillBankCombo = True

        strSQL = "Select ID, BSRCODE, BankBranchName  from TDS_ChallanBankMaster"
        ' dtBank is form-level, so sprChallan_ComboSelChange later reads the same rows that fill
        ' the list here.
        dtBank = New DataTable
        dtBank = GetTable(strSQL)

        ' With no bank rows, the column's cell type is left as it was.
        If dtBank.Rows.Count = 0 Then Exit Sub

        Dim StateCol(dtBank.Rows.Count - 1) As String
        i = 0
        Dim tbTextCol As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        tbTextCol.Editable = True
        ' Multiple-character search with SuggestAppend over the list items lets a user type part
        ' of a branch name and have it completed; ListWidth and MaxDrop only size the dropdown.
        tbTextCol.AutoSearch = AutoSearch.MultipleCharacter
        tbTextCol.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        tbTextCol.AutoCompleteSource = AutoCompleteSource.ListItems
        tbTextCol.ListWidth = 600
        tbTextCol.MaxDrop = 25

        Dim tbText(dtBank.Rows.Count - 1) As String
        Dim tbValue(dtBank.Rows.Count - 1) As String

        For i = 0 To dtBank.Rows.Count - 1
            ' tbText and tbValue stay index-aligned: item i shows row i's BankBranchName and
            ' carries row i's ID as text, with DBNull turned into "".
            tbText(i) = IIf(IsDBNull(dtBank.Rows(i).Item("BankBranchName")) = True, "", dtBank.Rows(i).Item("BankBranchName"))
            tbValue(i) = IIf(IsDBNull(dtBank.Rows(i).Item("ID")) = True, "", dtBank.Rows(i).Item("ID")).ToString
        Next
        tbTextCol.Items = tbText
        tbTextCol.ItemData = tbValue
        ' With EditorValue set to ItemData, the editor reports the ID of the chosen item rather
        ' than its text, and that ID is what the selection handler looks up.
        tbTextCol.EditorValue = EditorValue.ItemData
        sprChallan_Sheet1.Columns(29).CellType = tbTextCol

Exit_Sub:
        blnFillBankCombo = False
        Exit Sub

Err_Handler:
        MsgBox("frmNonSalaryTDS -   FillBankCombo")
        Resume Exit_Sub
    End Sub

    ''' <summary>
    ''' When a bank is picked in column 29, finds its dtBank row by ID and writes that row's BSRCODE
    ''' into column 12 of the same grid row. Under On Error Resume Next, a failing step is skipped
    ''' and the next line runs.
    ''' </summary>
    Private Sub sprChallan_ComboSelChange(sender As System.Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChallan.ComboSelChange
        On Error Resume Next
        Dim strSQL As String
        Dim SetValue As String

        If e.Column = 29 Then
            ' Ignored while FillBankCombo is rebuilding the list, and when no bank table is loaded
            ' or it has no rows.
            If blnFillBankCombo = True Then Exit Sub
            If dtBank Is Nothing Then Exit Sub
            If dtBank.Rows.Count = 0 Then Exit Sub
            SetValue = sprChallan_Sheet1.Columns(29).Editor.GetEditorValue
            ' An empty editor value exits here; in VB a Nothing string also compares equal to "",
            ' so that case exits too.
            If SetValue = "" Or SetValue Is Nothing Then Exit Sub

            ' The ID goes into the Select filter as written, so choosing the item whose ID is 7
            ' gives "ID=7". The row is looked up again for its BSR code, and a DBNull code writes
            ' an empty cell.
            If dtBank.Select("ID=" & SetValue).Length > 0 Then
                sprChallan_Sheet1.Cells(e.Row, 12).Text = IIf(IsDBNull(dtBank.Select("ID=" & SetValue)(0).Item("BSRCODE")) = True, "", dtBank.Select("ID=" & SetValue)(0).Item("BSRCODE"))
            End If
        End If
    End Sub

    Private Sub RefreshReceivingBankDropdownToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RefreshReceivingBankDropdownToolStripMenuItem.Click
        On Error GoTo Err_Handler

        ' Rebuilds the column 29 list from the database, so banks saved since the form loaded
        ' become selectable.
        FillBankCombo()

Exit_PROC:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmSalaryTDSComputation : RefreshReceivingBankDropdownToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_PROC
    End Sub

    Private Sub ReceivingBankMasterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReceivingBankMasterToolStripMenuItem.Click
        ' Uses the form's default instance, so a second click brings the same window forward
        ' rather than opening another.
        frmBankMaster.Show()
        frmBankMaster.BringToFront()
    End Sub
#End Region
''' <summary>
''' Opens the web view form, loads a BIN lookup page, waits for it, and writes the TAN from
''' frmAssesseeIndex into the "tan" field of the page's tBAFDDOBookIdFormUnauth form. Under On Error
''' Resume Next, a missing form or field is skipped and the cursor is still reset.
''' </summary>
Private Sub ViewBINDetailsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewBINDetailsToolStripMenuItem.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        frmWebTDSCPC.Show()
        frmWebTDSCPC.BringToFront()
        ' With suppression off, script error dialogs raised by the page are shown to the user.
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = False
        frmWebTDSCPC.WebBrowser1.Navigate("https://onlineservices.tin.egov.proteantech.in/TIN/JSP/etbaf/ViewBIN.jsp")
        ' Each pair of loops pumps window messages with DoEvents until the browser is idle and the
        ' document reports Complete, so the field lookup runs against a loaded page. Other
        ' handlers on this form can run while these loops spin.
        Do While frmWebTDSCPC.WebBrowser1.IsBusy
            Application.DoEvents()
        Loop
        Do While Not frmWebTDSCPC.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop
        ' DomElement is used late-bound, so the value property is resolved at run time on the
        ' page's input element.
        frmWebTDSCPC.WebBrowser1.Document.Forms("tBAFDDOBookIdFormUnauth").DomElement("tan").value = frmAssesseeIndex.txtTAN.Text
        Do While frmWebTDSCPC.WebBrowser1.IsBusy
            Application.DoEvents()
        Loop
        Do While Not frmWebTDSCPC.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop
        Me.Cursor = Cursors.Default
    End Sub

#Region "Reason Certificate No"
    ''' <summary>
    ''' Reads the period and assessee code from the entry sheet, asks GetReasonCertificate for a
    ''' reason section and certificate number for this assessee, form 24Q and year, and writes any
    ''' result into cells (0,5) and (1,5). Both outputs start empty, so a cell changes only if the
    ''' call fills the matching value.
    ''' </summary>
    Private Sub PopulateReasonCertificateNo()
        On Error GoTo Err_Handler

        Dim strSection As String = ""
        Dim strCertificateNo As String = ""

        Dim periodFrom As String
        Dim periodTo As String
        Dim strAssesseeCode As String = ""

        ' Period from is in row 2 column 5, period to in row 4 column 1, and the assessee code in
        ' row 1 column 1. A blank period ends the method with the sheet unchanged.
        periodFrom = Trim(sprEntry_Sheet1.Cells(2, 5).Text)
        periodTo = Trim(sprEntry_Sheet1.Cells(4, 1).Text)
        strAssesseeCode = Trim(sprEntry_Sheet1.Cells(1, 1).Text)

        If periodFrom = "" Or periodTo = "" Then Exit Sub

        ' Val turns a non-numeric assessee label into 0 rather than raising an error, and CLng
        ' makes it a Long.
        GetReasonCertificate(CLng(Val(lblAssesseeNo.Text)), strAssesseeCode, "24Q", lblFY.Text, periodFrom, periodTo, strSection, strCertificateNo)

        If strSection <> "" Then
            ' Only the first letter is read, so "A" and "A - anything" select the same text; a
            ' section starting with any other letter leaves cell (0,5) unchanged.
            Select Case Microsoft.VisualBasic.Left(strSection, 1)
                Case "A"
                    sprEntry_Sheet1.Cells(0, 5).Text = "A  - In case of lower deduction on account of certificate under section 197"
                Case "B"
                    sprEntry_Sheet1.Cells(0, 5).Text = "B - In case of no deduction on account of certificate under section 197"
                Case "C"
                    sprEntry_Sheet1.Cells(0, 5).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
            End Select
        End If
        If strCertificateNo <> "" Then
            sprEntry_Sheet1.Cells(1, 5).Text = strCertificateNo
        End If

Exit_PROC:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmSalaryTDSComputation- PopulateReasonCertificateNo : " & vbCrLf & Err.Description)
        Resume Exit_PROC
    End Sub
#End Region
  
#Region "  Date Validation"

    ''' <summary>
    ''' Checks the typed period start against the quarter chosen in cboQuarter. Index 0 allows the
    ''' whole year from 1 April to 31 March, and indexes 1 to 4 allow April–June, July–September,
    ''' October–December and January–March. Text that is not a date is not checked at all.
    ''' </summary>
    Private Sub mskPeriodFrom_LostFocus(sender As System.Object, e As System.EventArgs) Handles mskPeriodFrom.LostFocus
        On Error GoTo Err_Handler

        If IsDate(mskPeriodFrom.Text) Then
            ' The opening year is the first four characters of lblFY, and for indexes 0 and 4 the
            ' closing year is its last four. With an opening year of 2024, index 2 allows
            ' 01/07/2024 through 30/09/2024. An index of -1 matches no case, so any date passes.
            Select Case cboQuarter.SelectedIndex

                Case 0
                    ' The bound literals are written day first, and CDate reads them in the
                    ' current culture's date order. An out-of-range date shows a message and
                    ' returns focus to the box, keeping the typed value.
                    If CDate(mskPeriodFrom.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                        Exit Sub
                    End If
                Case 1
                    If CDate(mskPeriodFrom.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                        Exit Sub
                    End If
                Case 2
                    If CDate(mskPeriodFrom.Text) < CDate("01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                        Exit Sub
                    End If
                Case 3
                    If CDate(mskPeriodFrom.Text) < CDate("01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                        Exit Sub
                    End If
                Case 4
                    If CDate(mskPeriodFrom.Text) < CDate("01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                        Exit Sub
                    End If
            End Select
        End If

Exit_PROC:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmSalaryTDSComputation : mskPeriodFrom_LostFocus " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_PROC

    End Sub

    Private Sub mskPeriodFrom_MaskInputRejected(sender As Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskPeriodFrom.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Applies the same quarter ranges, message and focus return to the period end date.
    ''' </summary>
    Private Sub mskPeriodTo_LostFocus(sender As System.Object, e As System.EventArgs) Handles mskPeriodTo.LostFocus
        On Error GoTo Err_Handler

        If IsDate(mskPeriodTo.Text) Then

            ' As with the start date, a quarter index outside 0 to 4 skips every check.
            Select Case cboQuarter.SelectedIndex

                Case 0
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                        Exit Sub
                    End If
                Case 1
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                        Exit Sub
                    End If
                Case 2
                    If CDate(mskPeriodTo.Text) < CDate("01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                        Exit Sub
                    End If
                Case 3
                    If CDate(mskPeriodTo.Text) < CDate("01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                        Exit Sub
                    End If
                Case 4
                    If CDate(mskPeriodTo.Text) < CDate("01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                        Exit Sub
                    End If
            End Select
        End If

Exit_PROC:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmSalaryTDSComputation : mskPeriodTo_LostFocus " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_PROC

    End Sub

    Private Sub mskPeriodTo_MaskInputRejected(sender As Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskPeriodTo.MaskInputRejected

    End Sub

#End Region

End Class
