' Menu and button handlers on the annual salary computation form that act on the year's
' transaction table. That table is named TDS_AnnualSalaryTDSTransaction_ plus the text of lblFY,
' and the handlers work on the assessee and return type shown in the labels. The PAN handlers
' gather transaction IDs from column 0 of sprTransDetails, taken either from the non-empty rows by
' position or only from the rows the sheet's row filter lists. They then copy PAN or the PAN
' verification flag from deductee master data. The delete and PAN-copy paths build either SQL
' Server or MySQL text depending on blnIsMySql, and ID lists and the assessee number pass through
' FormatIdList before they are put into SQL. After a change, LoadAllTransaction is called to
' refresh the grid.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.ServiceModel

Imports System.Web.UI.WebControls
Imports System.Security.AccessControl
Imports System.Linq
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Partial Public Class frmAnnualSalaryComputationFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the transactions whenever the PAN flag combo is clicked, except while blnFormLoad is
    ''' True, so clicks during loading do not trigger a reload.
    ''' </summary>
    Private Sub cboPANFlag_Click(sender As Object, e As EventArgs) Handles cboPANFlag.Click
        If blnFormLoad = True Then
            Exit Sub
        End If
        LoadAllTransaction()
    End Sub


    ''' <summary>
    ''' Opens the investment details form for the same assessee, deductor, return type and year by
    ''' copying the four labels over first; LoadMasterDetails is called last, when those labels
    ''' already hold this form's values.
    ''' </summary>
    Private Sub btnF8_Click(sender As Object, e As EventArgs) Handles btnF8.Click
        frmInvestmentDetails.lblAssesseeNo.Text = lblAssesseeNo.Text
        frmInvestmentDetails.lblDeductorName.Text = lblDeductorName.Text
        frmInvestmentDetails.lblReturnType.Text = lblReturnType.Text
        frmInvestmentDetails.lblFY.Text = lblFY.Text
        frmInvestmentDetails.Show()
        frmInvestmentDetails.BringToFront()
        frmInvestmentDetails.LoadMasterDetails()
    End Sub


    Private Sub sprEntry_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprEntry.CellClick

    End Sub

    ''' <summary>
    ''' Asks first; on Yes it clears the shown assessee's transactions for the shown return type,
    ''' reloads the grid and confirms, and on No nothing runs.
    ''' </summary>
    Private Sub DeleteAllTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteAllTransactionToolStripMenuItem.Click
        If MsgBox("Do you want to Delete All Transaction?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Dim cmdSql As New SqlCommand
                Dim strSql As String = ""
                Dim strTableName As String
                ' Any ] in the year text is doubled so the name stays inside the [ ] quoting of
                ' the SQL Server statement.
                strTableName = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("]", "]]")
                ' Every row of this return type and assessee in the year's table is deleted once.
                strSql = "Delete From [" & strTableName & "] Where ReturnType=@ReturnType And AssesseeNo=@AssesseeNo"
                ' Runs before either command is built on cnTPTDS or cnTPTDSMySql.
                Call CheckDatabaseConnection()

                If blnIsMySql Then
                    ' On MySQL the year's table is named with "_" for the "-" of the year, as the form saves it.
                    Dim cmdMySql As New MySql.Data.MySqlClient.MySqlCommand("Delete From `TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("-", "_") & "` Where ReturnType=@ReturnType And AssesseeNo=@AssesseeNo", cnTPTDSMySql)
                    ' Return type and assessee go in as parameters here, whereas the PAN updates
                    ' below format the assessee number into the SQL text.
                    cmdMySql.Parameters.AddWithValue("@ReturnType", lblReturnType.Text)
                    cmdMySql.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                    cmdMySql.ExecuteNonQuery()
                Else
                    cmdSql = New SqlCommand(strSql, cnTPTDS)
                    cmdSql.Parameters.AddWithValue("@ReturnType", lblReturnType.Text)
                    cmdSql.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                    cmdSql.ExecuteNonQuery()
                End If
                LoadAllTransaction()
            MsgBox("Deletion Process Completed Successfully.")
        End If
    End Sub

    ''' <summary>
    ''' Copies PAN from TDS_DeducteeDetails into the selected transactions only. For a Revised
    ''' return, only rows whose column 1 reads Add are taken, so selecting three rows marked Add,
    ''' Add and anything else yields two IDs.
    ''' </summary>
    Private Sub UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Click
        ' Any runtime error, including a bad ID in FormatIdList, sends control to Err_Renamed,
        ' which logs, reports and leaves through Err_Exit.
        On Error GoTo Err_Renamed
        Dim cmdSql As New SqlClient.SqlCommand
        Dim strSql As String
        Dim filter As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        ' When this is Nothing, the first loop scans rows 0 to NonEmptyRowCount - 1; otherwise
        ' only the row indices it lists are checked.
        Dim rowIndeces As Integer() = CType(filter, DefaultRowFilter).GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Update PAN as per the Name from Deductee Master for the Selected Records.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim strSelectedId As String
            Dim l, k, intL, intK As Integer
            Dim strTablename1 As String
            Dim strTablename2 As String

            strSelectedId = ""
            ' With neither a block nor any selection, the handler falls through to Err_Exit with
            ' no update, reload or message.
            If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then


                If rowIndeces Is Nothing Then
                    For l = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(l) Then


                            If lblReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(l, 1).Text = "Add" Then
                                    ' IDs are joined with ", " so the result reads like 12, 15,
                                    ' 20, which FormatIdList later splits on the commas.
                                    If strSelectedId = "" Then
                                        strSelectedId = sprTransDetails_Sheet1.Cells(l, 0).Text
                                    Else
                                        strSelectedId = strSelectedId & ", " & sprTransDetails_Sheet1.Cells(l, 0).Text
                                    End If
                                End If
                            Else
                                If strSelectedId = "" Then
                                    strSelectedId = sprTransDetails_Sheet1.Cells(l, 0).Text
                                Else
                                    strSelectedId = strSelectedId & ", " & sprTransDetails_Sheet1.Cells(l, 0).Text
                                End If

                            End If
                        End If
                    Next
                Else
                    ' Same gathering as above, but only over the filter's row indices, so a
                    ' selected row that is not in that list is never picked.
                    For K = 0 To rowIndeces.Length - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(rowIndeces(K)) Then

                            If lblReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(rowIndeces(K), 1).Text = "Add" Then
                                    If strSelectedId = "" Then
                                        strSelectedId = sprTransDetails_Sheet1.Cells(rowIndeces(K), 0).Text
                                    Else
                                        strSelectedId = strSelectedId & ", " & sprTransDetails_Sheet1.Cells(rowIndeces(K), 0).Text
                                    End If
                                End If
                            Else
                                If strSelectedId = "" Then
                                    strSelectedId = sprTransDetails_Sheet1.Cells(rowIndeces(K), 0).Text
                                Else
                                    strSelectedId = strSelectedId & ", " & sprTransDetails_Sheet1.Cells(rowIndeces(K), 0).Text
                                End If

                            End If

                        End If

                    Next
                End If


                ' No qualifying row, for instance a Revised return where no selected row is Add,
                ' jumps to the error handler, which logs and reports before exiting without
                ' updating.
                If strSelectedId = "" Then
                    GoTo Err_Renamed
                End If

                If strSelectedId <> "" Then

                    strTablename1 = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("]", "]]")
                    strTablename2 = "TDS_DeducteeDetails"
                    ' A row gets the master's PAN only when EmployeeName equals DeducteeName, both
                    ' AssesseeNo values agree, the master row has FormNo 24Q, the AssesseeNo is
                    ' the shown one and the ID is in the list; rows with no match keep their PAN.
                    strSql = "" & _
                        "Update [" & strTablename1 & "]" & _
                        " Set [" & strTablename1 & "].PAN =[" & strTablename2 & "].PAN From [" & strTablename2 & "] Where " & _
                        "[" & strTablename1 & "].EmployeeName = [" & strTablename2 & "].DeducteeName  " & _
                        " and [" & strTablename1 & "].AssesseeNo = [" & strTablename2 & "].AssesseeNo  " & _
                        " And [" & strTablename2 & "].FormNo ='24Q'  " & _
                        " And [" & strTablename1 & "].AssesseeNo =" & FormatIdList(lblAssesseeNo.Text) & _
                        " And [" & strTablename1 & "].ID IN(" & FormatIdList(strSelectedId) & ")"
                    ' MySQL has no UPDATE ... FROM nor [ ] quoting, and its year table has "_" for the "-" of the year.
                    If blnIsMySql Then
                        strTablename1 = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
                        ' MySQL form of the same join, written as a multi-table UPDATE with all
                        ' match conditions in WHERE.
                        strSql = "Update " & strTablename1 & ", " & strTablename2 & " Set " & strTablename1 & ".PAN =" & strTablename2 & ".PAN Where " & _
                            strTablename1 & ".EmployeeName = " & strTablename2 & ".DeducteeName  " & _
                            " and " & strTablename1 & ".AssesseeNo = " & strTablename2 & ".AssesseeNo  " & _
                            " And " & strTablename2 & ".FormNo ='24Q'  " & _
                            " And " & strTablename1 & ".AssesseeNo =" & FormatIdList(lblAssesseeNo.Text) & _
                            " And " & strTablename1 & ".ID IN(" & FormatIdList(strSelectedId) & ")"
                    End If

                    ' The built text goes to RunSql for both engines, with the IDs and assessee
                    ' number already rewritten as plain integers by FormatIdList.
                    Call RunSql(strSql)

                End If
                ' Reload and message come only after a non-empty ID list, since the empty case has
                ' already left through the error handler.
                Call LoadAllTransaction()
                MsgBox("PAN Updated for the selected records from Deductee Master")
            End If
        End If

Err_Exit:

        Exit Sub

Err_Renamed:
        Call ClsError.LogError(" Error at frmAnnualSalaryComputationFY1819 :")
        Call ClsError.ReportErrors()

        ' Resume Err_Exit clears the error state and leaves through the normal exit.
        Resume Err_Exit

    End Sub

    ''' <summary>
    ''' Same PAN copy as the selected-records handler, but with no selection check: every row the
    ''' loops visit is a candidate, again limited to Add rows on a Revised return.
    ''' </summary>
    Private Sub UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Click
        On Error GoTo Err_Renamed
        Dim cmdSql As New SqlClient.SqlCommand
        Dim strSql As String
        Dim filter As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim rowIndeces As Integer() = CType(filter, DefaultRowFilter).GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Update PAN as per the Name from Deductee Master for the All Records for Selected Criterion", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim strSelectedId As String
            Dim l, k, intL, intK As Integer
            Dim strTablename1 As String
            Dim strTablename2 As String
            strSelectedId = ""

            ' Without a filter list, rows are scanned by position, so a sheet with 4 non-empty
            ' rows gives IDs from rows 0 to 3.
            If rowIndeces Is Nothing Then
                For l = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                    If lblReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(l, 1).Text = "Add" Then
                            If strSelectedId = "" Then
                                strSelectedId = sprTransDetails_Sheet1.Cells(l, 0).Text
                            Else
                                strSelectedId = strSelectedId & ", " & sprTransDetails_Sheet1.Cells(l, 0).Text
                            End If
                        End If
                    Else
                        If strSelectedId = "" Then
                            strSelectedId = sprTransDetails_Sheet1.Cells(l, 0).Text
                        Else
                            strSelectedId = strSelectedId & ", " & sprTransDetails_Sheet1.Cells(l, 0).Text
                        End If

                    End If

                Next
            Else
                For K = 0 To rowIndeces.Length - 1

                    If lblReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(rowIndeces(K), 1).Text = "Add" Then
                            If strSelectedId = "" Then
                                strSelectedId = sprTransDetails_Sheet1.Cells(rowIndeces(K), 0).Text
                            Else
                                strSelectedId = strSelectedId & ", " & sprTransDetails_Sheet1.Cells(rowIndeces(K), 0).Text
                            End If
                        End If
                    Else
                        If strSelectedId = "" Then
                            strSelectedId = sprTransDetails_Sheet1.Cells(rowIndeces(K), 0).Text
                        Else
                            strSelectedId = strSelectedId & ", " & sprTransDetails_Sheet1.Cells(rowIndeces(K), 0).Text
                        End If

                    End If
                Next
            End If

            ' An empty list, such as a Revised return with no Add rows, goes to the error handler
            ' and skips the reload and message.
            If strSelectedId = "" Then
                GoTo Err_Renamed
            End If

            If strSelectedId <> "" Then

                strTablename1 = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("]", "]]")
                strTablename2 = "TDS_DeducteeDetails"
                ' Same SQL Server join and conditions as in the selected-records handler; only the
                ' way the ID list was gathered differs.
                strSql = "" & _
                    "Update [" & strTablename1 & "]" & _
                    " Set [" & strTablename1 & "].PAN =[" & strTablename2 & "].PAN From [" & strTablename2 & "] Where " & _
                    "[" & strTablename1 & "].EmployeeName = [" & strTablename2 & "].DeducteeName  " & _
                    " and [" & strTablename1 & "].AssesseeNo = [" & strTablename2 & "].AssesseeNo  " & _
                    " And [" & strTablename2 & "].FormNo ='24Q'  " & _
                    " And [" & strTablename1 & "].AssesseeNo =" & FormatIdList(lblAssesseeNo.Text) & _
                    " And [" & strTablename1 & "].ID IN(" & FormatIdList(strSelectedId) & ")"
                If blnIsMySql Then
                    strTablename1 = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
                    strSql = "Update " & strTablename1 & ", " & strTablename2 & " Set " & strTablename1 & ".PAN =" & strTablename2 & ".PAN Where " & _
                        strTablename1 & ".EmployeeName = " & strTablename2 & ".DeducteeName  " & _
                        " and " & strTablename1 & ".AssesseeNo = " & strTablename2 & ".AssesseeNo  " & _
                        " And " & strTablename2 & ".FormNo ='24Q'  " & _
                        " And " & strTablename1 & ".AssesseeNo =" & FormatIdList(lblAssesseeNo.Text) & _
                        " And " & strTablename1 & ".ID IN(" & FormatIdList(strSelectedId) & ")"
                End If

                Call RunSql(strSql)
            End If
            Call LoadAllTransaction()
            MsgBox("PAN Updated for the selected records from Deductee Master")
        End If

Err_Exit:

        Exit Sub

Err_Renamed:
        Call ClsError.LogError("Error at frmSalaryTDSComputation : UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem_Click ")
        Call ClsError.ReportErrors()

        Resume Err_Exit
    End Sub
    ''' <summary>
    ''' Toggling the hidden-deductee checkbox reloads the deductee master at once.
    ''' </summary>
    Private Sub chkDeducteeListWithHiddenDeductee_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeducteeListWithHiddenDeductee.CheckedChanged
        LoadDeducteeMaster()
    End Sub

    ''' <summary>
    ''' Sets PANFlag from the deductee master's PANVerified value for candidate rows of the current
    ''' filter. Unlike the PAN copy handlers, it ignores the grid selection and the Revised Add
    ''' rule.
    ''' </summary>
    Private Sub UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Click
        On Error GoTo Err_Renamed
        Dim cmdSql As New SqlClient.SqlCommand
        Dim strSql As String
        Dim filter As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim rowIndeces As Integer() = CType(filter, DefaultRowFilter).GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Update PAN Verification Flag for all records in selected criterion for which PAN Verification Flag is N.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim strSelectedId As String
            Dim i, k, intI, intK As Integer
            Dim strTablename1 As String

            strSelectedId = ""

            If rowIndeces Is Nothing Then
                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    ' Column 5 holds the flag and column 4 the PAN. A row qualifies when its flag
                    ' is not Y and its PAN is neither blank nor PANINVALID, PANAPPLIED or
                    ' PANNOTAVBL, so flag N with a PAN value qualifies, while flag Y or a blank
                    ' PAN does not.
                    If sprTransDetails_Sheet1.Cells(i, 5).Text <> "Y" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "" Then
                        If strSelectedId = "" Then
                            strSelectedId = sprTransDetails_Sheet1.Cells(i, 0).Text
                        Else
                            strSelectedId = strSelectedId & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If
                    End If
                Next
            Else
                For K = 0 To rowIndeces.Length - 1
                    If sprTransDetails_Sheet1.Cells(rowIndeces(K), 5).Text <> "Y" And sprTransDetails_Sheet1.Cells(rowIndeces(K), 4).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(rowIndeces(K), 4).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(rowIndeces(K), 4).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(rowIndeces(K), 4).Text <> "" Then
                        If strSelectedId = "" Then
                            strSelectedId = sprTransDetails_Sheet1.Cells(rowIndeces(K), 0).Text
                        Else
                            strSelectedId = strSelectedId & ", " & sprTransDetails_Sheet1.Cells(rowIndeces(K), 0).Text
                        End If
                    End If
                Next
            End If

            ' With no candidate row, control goes to the error handler, so neither the reload nor
            ' the success message appears.
            If strSelectedId = "" Then
                GoTo Err_Renamed
            End If
            If strSelectedId <> "" Then

                ' LoadDeducteeMaster is called here, just before dtPAN is searched below.
                LoadDeducteeMaster()
                strTablename1 = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("]", "]]")
                ' Reads only Id, PAN and PANFlag so the same SELECT text can be handed to
                ' UpdateDataSet with the edited table.
                strSql = "Select Id,PAN,PANFlag From [" & strTablename1 & "] Where ID In(" & FormatIdList(strSelectedId) & ")"
                Dim dtData As DataTable = GetTable(strSql)
                For i = 0 To dtData.Rows.Count - 1
                    Dim dr As DataRow = dtData.Rows(i)
                    ' Quotes in the PAN are doubled so the DataTable.Select filter stays a valid
                    ' string literal; rows whose PAN has no match in dtPAN keep their flag.
                    If dtPAN.Select("PAN='" & dr("PAN").ToString.Replace("'", "''") & "'").Length > 0 Then
                        ' Val of PANVerified decides the flag: "1" gives Y, while "0", an empty
                        ' value or non-numeric text gives 0 and so N; only the first matching
                        ' master row is used.
                        dr("PANFLAG") = IIf(Val(dtPAN.Select("PAN='" & dr("PAN").ToString.Replace("'", "''") & "'")(0)("PANVerified").ToString) = 1, "Y", "N")
                    End If
                Next
                ' The edited rows go back together with the same SELECT text that loaded them.
                Call UpdateDataSet(strSql, dtData)

            End If
            Call LoadAllTransaction()
            MsgBox("PAN Verification Flag Updated Successfully.")
        End If

Err_Exit:

        Exit Sub

Err_Renamed:
        Call ClsError.LogError("Error at frmAnnualSalaryComputation : UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click ")
        Call ClsError.ReportErrors()

        Resume Err_Exit
    End Sub

    ''' <summary>
    ''' Normalises a comma-separated ID list before it is put into SQL text: each piece is trimmed,
    ''' parsed as Long, written back in invariant culture and rejoined with ", ". For example "
    ''' 12,007 , 3" becomes "12, 7, 3", while an empty or non-numeric piece such as "12,,3" makes
    ''' Long.Parse throw, which the callers' On Error handlers catch.
    ''' </summary>
    Private Function FormatIdList(ByVal strIds As String) As String
        Return String.Join(", ", strIds.Split(","c).Select(Function(s) Long.Parse(s.Trim()).ToString(System.Globalization.CultureInfo.InvariantCulture)))
    End Function

End Class
