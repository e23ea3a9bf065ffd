' Handles part of the annual salary computation form: it clears deduction cells that the new tax
' regime disallows, totals TDS and salary paid per employee from the quarterly Form 138 salary
' transaction table, and backs the transaction grid's menu commands. Each database routine builds
' either SQL Server or MySQL text depending on blnIsMySql, quoting table names with brackets or
' backticks, and runs it through Connect. The delete and PAN update commands read record IDs from
' column 0 of sprTransDetails, change the year's tables, then call LoadAllTransaction so the grid
' matches the database again. The financial year comes from lblFY.Text or strTaxYear, and the
' employer from lblAssesseeNo.Text.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports RestSharp
Imports AldeTix.CompanyDetailsClass
Imports Newtonsoft.Json
Imports AldeTix.Genearte_BatchFile_Class
Imports AldeTix.clsBatchFileTextJson_24Q_26Q_27Q
Imports Newtonsoft.Json.Linq
Imports AldeTix.SaveAudit
Imports AldeTix.QuarterWiseNRIDetailsClass

Partial Public Class frmAnnualSalaryComputationFY1819New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zeroes the entry-sheet deduction cells that are barred under section 115BAC and warns only
    ''' when at least one of them held a nonzero amount. Which cells are cleared depends on the
    ''' financial year and the state of cell (14, 7). For years before 2020-2021 neither branch
    ''' runs, so the total stays 0 and nothing is changed or shown.
    ''' </summary>
    Private Sub ChangeNewTaxRegime()
        Dim dblNewTaxSection As Double
        ' The financial year is compared as text; this works because every label has the fixed
        ' "YYYY-YYYY" form, so "2024-2025" >= "2023-2024" holds. From 2023-2024 onward this branch
        ' treats an unchecked cell (14, 7) as the new regime, which is the opposite of the
        ' earlier-year branch below.
        If lblFY.Text >= "2023-2024" And sprEntry_Sheet1.Cells(14, 7).Value = False Then
            ' The total is taken before the cells are cleared so that the warning can tell whether
            ' anything was discarded. For example, 150000 in (0, 3) and 25000 in (10, 3) give
            ' 175000; both cells become 0 and the message appears.
            dblNewTaxSection = sprEntry_Sheet1.Cells(12, 1).Value + sprEntry_Sheet1.Cells(16, 1).Value + sprEntry_Sheet1.Cells(0, 3).Value + sprEntry_Sheet1.Cells(4, 3).Value + sprEntry_Sheet1.Cells(5, 3).Value + sprEntry_Sheet1.Cells(10, 3).Value
            sprEntry_Sheet1.Cells(12, 1).Value = 0
            sprEntry_Sheet1.Cells(16, 1).Value = 0
            sprEntry_Sheet1.Cells(0, 3).Value = 0
            sprEntry_Sheet1.Cells(4, 3).Value = 0
            sprEntry_Sheet1.Cells(5, 3).Value = 0
            sprEntry_Sheet1.Cells(10, 3).Value = 0
        ElseIf lblFY.Text >= "2020-2021" And lblFY.Text < "2023-2024" And sprEntry_Sheet1.Cells(14, 7).Value = True Then
            ' For 2020-2021 up to 2022-2023 the new regime applies only when cell (14, 7) is
            ' checked, and a smaller set of four cells is cleared. Cells (12, 1), (16, 1) and (0,
            ' 3) are left untouched in these years.
            dblNewTaxSection = sprEntry_Sheet1.Cells(3, 3).Value + sprEntry_Sheet1.Cells(4, 3).Value + sprEntry_Sheet1.Cells(5, 3).Value + sprEntry_Sheet1.Cells(10, 3).Value
            sprEntry_Sheet1.Cells(3, 3).Value = 0
            sprEntry_Sheet1.Cells(4, 3).Value = 0
            sprEntry_Sheet1.Cells(5, 3).Value = 0
            sprEntry_Sheet1.Cells(10, 3).Value = 0
        End If
        ' A sum of exactly 0 means every cleared cell was already empty or zero, so no message is
        ' shown.
        If dblNewTaxSection > 0.0 Then TaxPro_TDS.ShowErrorMessage("Not allowed in New Tax Regime, u/s 115BAC.")
    End Sub

    ''' <summary>
    ''' Returns the year's TDS for one employee of the current assessee, counting one figure per
    ''' quarter from the Form 138 salary transaction table. It returns 0 when that year's table does
    ''' not exist.
    ''' </summary>
    Private Function GetTDSDeducted(strPAN As String, strName As String) As Double
        GetTDSDeducted = 0.0
        Dim strTableName As String
        Dim dblTDS As Double = 0.0
        Dim strSQL As String
        Dim p_objtable As DataTable
        Dim strFieldName As String

        strTableName = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
        Call DataGateway.CheckDatabaseConnection()
        ' The existence check uses the bare table name; the quoted form is built only after this
        ' check succeeds.
        If CheckTableExist(strTableName) = False Then Exit Function

        ' SQL Server needs a bracketed name and ISNULL, while MySQL needs backticks and IFNULL.
        ' Either way, a group with no TDS values still yields 0 instead of NULL.
        If blnIsMySql = False Then
            strTableName = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
            strFieldName = "ISNULL(sum(TotalTDS),0)"
        Else
            strTableName = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
            strFieldName = "IfNULL(sum(TotalTDS),0)"
        End If

        ' An employee whose PAN passes CheckPan is matched by PAN. Otherwise the employee is
        ' matched by EmployeeName, so two employees with the same name and no valid PAN are summed
        ' together. Single quotes are doubled so that a name such as O'Neil does not break the SQL
        ' literal.
        If CheckPan(strPAN) = True Then
            strSQL = "Select Quarter,ReturnType," & strFieldName & " as TDSDeducted From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And PAN='" & Replace(strPAN, "'", "''") & "' Group By Quarter,ReturnType Order By Quarter,ReturnType"
        Else
            strSQL = "Select Quarter,ReturnType," & strFieldName & " as TDSDeducted From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And EmployeeName='" & Replace(strName, "'", "''") & "' Group By Quarter,ReturnType Order By Quarter,ReturnType"
        End If
        ' The result has at most one row per quarter and return type, for example Q1/Original and
        ' Q1/Revised.
        p_objtable = Connect.GetTable(strSQL)

        ' In each quarter a Revised total replaces the Original one rather than being added to it.
        ' For example, Q1 Original 5000, Q1 Revised 6000 and Q2 Original 4000 give 6000 + 4000 =
        ' 10000. A quarter with neither row adds nothing.
        If p_objtable.Select("Quarter='Q1' And ReturnType='Revised'").Length > 0 Then
            dblTDS += p_objtable.Select("Quarter='Q1' And ReturnType='Revised'")(0).Item("TDSDeducted")
        ElseIf p_objtable.Select("Quarter='Q1' And ReturnType='Original'").Length > 0 Then
            dblTDS += p_objtable.Select("Quarter='Q1' And ReturnType='Original'")(0).Item("TDSDeducted")
        End If

        If p_objtable.Select("Quarter='Q2' And ReturnType='Revised'").Length > 0 Then
            dblTDS += p_objtable.Select("Quarter='Q2' And ReturnType='Revised'")(0).Item("TDSDeducted")
        ElseIf p_objtable.Select("Quarter='Q2' And ReturnType='Original'").Length > 0 Then
            dblTDS += p_objtable.Select("Quarter='Q2' And ReturnType='Original'")(0).Item("TDSDeducted")
        End If

        If p_objtable.Select("Quarter='Q3' And ReturnType='Revised'").Length > 0 Then
            dblTDS += p_objtable.Select("Quarter='Q3' And ReturnType='Revised'")(0).Item("TDSDeducted")
        ElseIf p_objtable.Select("Quarter='Q3' And ReturnType='Original'").Length > 0 Then
            dblTDS += p_objtable.Select("Quarter='Q3' And ReturnType='Original'")(0).Item("TDSDeducted")
        End If

        If p_objtable.Select("Quarter='Q4' And ReturnType='Revised'").Length > 0 Then
            dblTDS += p_objtable.Select("Quarter='Q4' And ReturnType='Revised'")(0).Item("TDSDeducted")
        ElseIf p_objtable.Select("Quarter='Q4' And ReturnType='Original'").Length > 0 Then
            dblTDS += p_objtable.Select("Quarter='Q4' And ReturnType='Original'")(0).Item("TDSDeducted")
        End If

        GetTDSDeducted = dblTDS
    End Function

    ''' <summary>
    ''' Works like GetTDSDeducted but sums AmountPaid, so the employee's salary total follows the
    ''' same PAN-or-name match and the same table-existence rule.
    ''' </summary>
    Private Function GetTotalSalary(strPAN As String, strName As String) As Double
        GetTotalSalary = 0.0
        Dim strTableName As String
        Dim dblAmount As Double = 0.0
        Dim strSQL As String
        Dim p_objtable As DataTable
        Dim strFieldName As String

        strTableName = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
        Call DataGateway.CheckDatabaseConnection()
        If CheckTableExist(strTableName) = False Then Exit Function

        If blnIsMySql = False Then
            strTableName = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
            strFieldName = "ISNULL(sum(AmountPaid),0)"
        Else
            strTableName = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
            strFieldName = "IfNULL(sum(AmountPaid),0)"
        End If

        If CheckPan(strPAN) = True Then
            strSQL = "Select Quarter,ReturnType," & strFieldName & " as AmountPaid From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And PAN='" & Replace(strPAN, "'", "''") & "' Group By Quarter,ReturnType Order By Quarter,ReturnType"
        Else
            strSQL = "Select Quarter,ReturnType," & strFieldName & " as AmountPaid From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And EmployeeName='" & Replace(strName, "'", "''") & "' Group By Quarter,ReturnType Order By Quarter,ReturnType"
        End If
        p_objtable = Connect.GetTable(strSQL)

        ' As with TDS, a quarter's Revised amount wins over its Original amount. For example, Q3
        ' Original 300000 and Q3 Revised 320000 contribute 320000, not 620000.
        If p_objtable.Select("Quarter='Q1' And ReturnType='Revised'").Length > 0 Then
            dblAmount += p_objtable.Select("Quarter='Q1' And ReturnType='Revised'")(0).Item("AmountPaid")
        ElseIf p_objtable.Select("Quarter='Q1' And ReturnType='Original'").Length > 0 Then
            dblAmount += p_objtable.Select("Quarter='Q1' And ReturnType='Original'")(0).Item("AmountPaid")
        End If

        If p_objtable.Select("Quarter='Q2' And ReturnType='Revised'").Length > 0 Then
            dblAmount += p_objtable.Select("Quarter='Q2' And ReturnType='Revised'")(0).Item("AmountPaid")
        ElseIf p_objtable.Select("Quarter='Q2' And ReturnType='Original'").Length > 0 Then
            dblAmount += p_objtable.Select("Quarter='Q2' And ReturnType='Original'")(0).Item("AmountPaid")
        End If

        If p_objtable.Select("Quarter='Q3' And ReturnType='Revised'").Length > 0 Then
            dblAmount += p_objtable.Select("Quarter='Q3' And ReturnType='Revised'")(0).Item("AmountPaid")
        ElseIf p_objtable.Select("Quarter='Q3' And ReturnType='Original'").Length > 0 Then
            dblAmount += p_objtable.Select("Quarter='Q3' And ReturnType='Original'")(0).Item("AmountPaid")
        End If

        If p_objtable.Select("Quarter='Q4' And ReturnType='Revised'").Length > 0 Then
            dblAmount += p_objtable.Select("Quarter='Q4' And ReturnType='Revised'")(0).Item("AmountPaid")
        ElseIf p_objtable.Select("Quarter='Q4' And ReturnType='Original'").Length > 0 Then
            dblAmount += p_objtable.Select("Quarter='Q4' And ReturnType='Original'")(0).Item("AmountPaid")
        End If

        GetTotalSalary = dblAmount
    End Function

    ''' <summary>
    ''' Deletes each selected grid row's salary record along with its Chapter VI and section 10
    ''' detail rows, then removes that row from the grid.
    ''' </summary>
    Private Sub DeleteTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteTransactionToolStripMenuItem.Click
        If MsgBox("Do you want to Delete this Transaction?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim intCtr As Integer
            Dim lngID, lngAddID As Long
            Dim strSQL, strTableName As String
            lngAddID = 0 : lngID = 0
            Dim lstRows As New List(Of Integer)
            Dim intRow As Integer

            ' A selection can consist of several overlapping ranges, so the rows are gathered into
            ' one list without duplicates. This way each record is deleted only once.
            For intCtr = 0 To sprTransDetails_Sheet1.SelectionCount - 1
                With sprTransDetails_Sheet1.GetSelection(intCtr)
                    For intRow = .Row To .Row + .RowCount - 1
                        If Not lstRows.Contains(intRow) Then lstRows.Add(intRow)
                    Next
                End With
            Next
            ' Rows are removed from the highest index down. Removing a row shifts every row below
            ' it up by one, so if rows 2 and 5 were processed in ascending order, the old row 5
            ' would already sit at index 4 when its turn came.
            lstRows.Sort()
            lstRows.Reverse()

            For Each intRow In lstRows
                ' Column 0 holds the record ID. A blank or non-numeric cell gives 0 through Val,
                ' and such a row is skipped: nothing is deleted and the row stays in the grid.
                lngID = Val(sprTransDetails_Sheet1.Cells(intRow, 0).Value)
                If lngID > 0 Then
                    If blnIsMySql = False Then
                        ' The main table name keeps the hyphen from the year label, for example
                        ' "2023-2024", which is why it needs quoting.
                        strTableName = "TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text
                        strSQL = "Delete From [" & strTableName & "] Where ID=" & lngID
                        Call Connect.RunSql(strSQL)
                        ' The two detail tables take the year with underscores instead, for
                        ' example "2023_2024", and are linked to the main record through SalaryID.
                        strTableName = "TDS_ComputationChapVIDetails_" & lblFY.Text.Replace("-", "_")
                        strSQL = "Delete From [" & strTableName & "] Where SalaryID=" & lngID
                        Call Connect.RunSql(strSQL)
                        strTableName = "TDS_ComputationUnderSection10Details_" & lblFY.Text.Replace("-", "_")
                        strSQL = "Delete From [" & strTableName & "] Where SalaryID=" & lngID
                        Call Connect.RunSql(strSQL)
                    Else
                        strTableName = "TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text
                        strSQL = "Delete From `" & strTableName & "` Where ID=" & lngID
                        Call Connect.RunSql(strSQL)
                        strTableName = "TDS_ComputationChapVIDetails_" & lblFY.Text.Replace("-", "_")
                        strSQL = "Delete From `" & strTableName & "` Where SalaryID=" & lngID
                        Call Connect.RunSql(strSQL)
                        strTableName = "TDS_ComputationUnderSection10Details_" & lblFY.Text.Replace("-", "_")
                        strSQL = "Delete From `" & strTableName & "` Where SalaryID=" & lngID
                        Call Connect.RunSql(strSQL)
                    End If
                    ' The row is removed only after its three DELETE statements have run, so the
                    ' grid shows only records that were deleted.
                    sprTransDetails_Sheet1.RemoveRows(intRow, 1)
                End If
            Next

            MsgBox("Deletion Process Completed Successfully.")
        End If
    End Sub

    Private Sub PreviewPrintTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintTableToolStripMenuItem.Click
        ' The print title combines the deductor name, financial year and return type shown on the
        ' form.
        PrintSpreadSheet(sprTransDetails, "Annual Salary Annexure - Employer : " & lblDeductorName.Text & ", F.Y. " & lblFY.Text & " - " & lblReturnType.Text, "TaxPro e-TDS")
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ExportSpreadsheetToExcel(sprTransDetails)
    End Sub

    Private Sub cboPANFlag_Click(sender As Object, e As EventArgs) Handles cboPANFlag.Click
        ' While the form is still loading, the combo box's click does not reload the grid.
        If blnFormLoad Then Exit Sub
        LoadAllTransaction()
    End Sub

    ''' <summary>
    ''' Clears every salary record and detail row for the displayed return type and assessee in the
    ''' current year's three tables, regardless of any grid selection or filter.
    ''' </summary>
    Private Sub DeleteAllTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteAllTransactionToolStripMenuItem.Click
        If MsgBox("Do you want to Delete All Transaction?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim strSQL As String = ""
            Dim strTableName As String
            If blnIsMySql = False Then
                strTableName = "TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text
                strSQL = "Delete From [" & strTableName & "] Where ReturnType='" & lblReturnType.Text & "' And AssesseeNo=" & lblAssesseeNo.Text
                Call Connect.RunSql(strSQL)
                strTableName = "TDS_ComputationChapVIDetails_" & lblFY.Text.Replace("-", "_")
                strSQL = "Delete From [" & strTableName & "] Where ReturnType='" & lblReturnType.Text & "' And AssesseeNo=" & lblAssesseeNo.Text
                Call Connect.RunSql(strSQL)
                strTableName = "TDS_ComputationUnderSection10Details_" & lblFY.Text.Replace("-", "_")
                strSQL = "Delete From [" & strTableName & "] Where ReturnType='" & lblReturnType.Text & "' And AssesseeNo=" & lblAssesseeNo.Text
                Call Connect.RunSql(strSQL)
            Else
                strTableName = "TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text
                strSQL = "Delete From `" & strTableName & "` Where ReturnType='" & lblReturnType.Text & "' And AssesseeNo=" & lblAssesseeNo.Text
                Call Connect.RunSql(strSQL)
                strTableName = "TDS_ComputationChapVIDetails_" & lblFY.Text.Replace("-", "_")
                strSQL = "Delete From `" & strTableName & "` Where ReturnType='" & lblReturnType.Text & "' And AssesseeNo=" & lblAssesseeNo.Text
                Call Connect.RunSql(strSQL)
                strTableName = "TDS_ComputationUnderSection10Details_" & lblFY.Text.Replace("-", "_")
                strSQL = "Delete From `" & strTableName & "` Where ReturnType='" & lblReturnType.Text & "' And AssesseeNo=" & lblAssesseeNo.Text
                Call Connect.RunSql(strSQL)
            End If

            ' The grid is reloaded from the database instead of having rows removed one by one,
            ' because the deletion covered records that may not be visible.
            Call LoadAllTransaction()
            MsgBox("Deletion Process Completed Successfully.")
        End If
    End Sub

    ''' <summary>
    ''' Copies PAN from the deductee master, matched by name, onto the selected salary records. When
    ''' a row filter is active, only rows that are both visible and selected are considered.
    ''' </summary>
    Private Sub UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Click
        Dim p_objSQLcmd As New SqlCommand
        Dim strSQL As String
        Dim filterData As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        ' GetIntersectedFilteredInRows returns Nothing when no filter is active; in that case
        ' every non-empty row is scanned instead of only the visible ones.
        Dim FilteredInRowsArray() As Integer = filterData.GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Update PAN as per the Name from Deductee Master for the Selected Records.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim strID As String = ""

            ' If nothing is selected, the command does nothing after the user confirms, and
            ' neither the reload nor the message happens.
            If sprTransDetails_Sheet1.IsBlockSelected Or sprTransDetails_Sheet1.SelectionCount > 0 Then
                If FilteredInRowsArray Is Nothing Then
                    For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) = True Then
                            ' For a Revised return, only rows marked "Add" in column 1 are
                            ' included. For any other return type, every selected row is included.
                            If lblReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                                    If strID = "" Then
                                        strID = sprTransDetails_Sheet1.Cells(i, 0).Text
                                    Else
                                        strID = strID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                    End If
                                End If
                            Else
                                If strID = "" Then
                                    strID = sprTransDetails_Sheet1.Cells(i, 0).Text
                                Else
                                    strID = strID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                End If

                            End If
                        End If
                    Next
                Else
                    For i = 0 To FilteredInRowsArray.Length - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(FilteredInRowsArray(i)) = True Then
                            If lblReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(FilteredInRowsArray(i), 1).Text = "Add" Then
                                    If strID = "" Then
                                        strID = sprTransDetails_Sheet1.Cells(FilteredInRowsArray(i), 0).Text
                                    Else
                                        strID = strID & ", " & sprTransDetails_Sheet1.Cells(FilteredInRowsArray(i), 0).Text
                                    End If
                                End If
                            Else
                                If strID = "" Then
                                    strID = sprTransDetails_Sheet1.Cells(FilteredInRowsArray(i), 0).Text
                                Else
                                    strID = strID & ", " & sprTransDetails_Sheet1.Cells(FilteredInRowsArray(i), 0).Text
                                End If
                            End If
                        End If
                    Next
                End If

                If strID <> "" Then
                    If strID <> "" Then
                        Dim p_strQtrTDSTransactionTableName As String = "[" & "TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "]"
                        Dim p_strDeducteeMasterTableName As String = "TDS_DeducteeDetails"
                        ' On SQL Server this is the UPDATE ... FROM join form with a bracketed table
                        ' name; MySQL uses its multi-table UPDATE form. PAN is copied from the 24Q
                        ' deductee-master row whose DeducteeName equals the EmployeeName under the
                        ' same assessee. Rows with no matching master name keep their current PAN.
                        If blnIsMySql Then p_strQtrTDSTransactionTableName = "`" & "TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "`"
                        ' The comma-joined IDs collected from column 0 are passed through ToIdList
                        ' so that only numbers reach the IN list. The table name here is built
                        ' from strTaxYear, not from lblFY.Text.
                        strSQL = "Update " & p_strQtrTDSTransactionTableName & IIf(blnIsMySql, ", " & p_strDeducteeMasterTableName, "") & " Set " & p_strQtrTDSTransactionTableName & ".PAN =" & p_strDeducteeMasterTableName & ".PAN " & _
                                 IIf(blnIsMySql, "", "From " & p_strDeducteeMasterTableName) &
                                 " Where " & p_strQtrTDSTransactionTableName & ".EmployeeName = " & p_strDeducteeMasterTableName & ".DeducteeName  " &
                                 " and " & p_strQtrTDSTransactionTableName & ".AssesseeNo = " & p_strDeducteeMasterTableName & ".AssesseeNo   " &
                                 "And " & p_strDeducteeMasterTableName & ".FormNo ='24Q'  " & " And " & p_strQtrTDSTransactionTableName & ".AssesseeNo =" & lblAssesseeNo.Text & " And " & p_strQtrTDSTransactionTableName & ".ID IN(" & ToIdList(strID) & ")"
                        Call Connect.RunSql(strSQL)
                    End If
                End If

                ' The grid is reloaded and the success message is shown even when no row qualified
                ' and no UPDATE was run.
                LoadAllTransaction()
                MsgBox("PAN Updated for the selected records from Deductee Master")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the same name-based PAN update as the selected-records command, but for every visible
    ''' row (or every non-empty row when no filter is set), without looking at the selection.
    ''' </summary>
    Private Sub UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Click
        Dim strSQL As String
        Dim filterData As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim FilteredInRowsArray() As Integer = filterData.GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Update PAN as per the Name from Deductee Master for the All Records for Selected Criterion", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim strID As String = ""

            ' With no filter active, every non-empty row is used, still limited to "Add" rows for
            ' a Revised return.
            If FilteredInRowsArray Is Nothing Then
                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If lblReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                            If strID = "" Then
                                strID = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                strID = strID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                        End If
                    Else
                        If strID = "" Then
                            strID = sprTransDetails_Sheet1.Cells(i, 0).Text
                        Else
                            strID = strID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If

                    End If
                Next
            Else
                For i = 0 To FilteredInRowsArray.Length - 1
                    If lblReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(FilteredInRowsArray(i), 1).Text = "Add" Then
                            If strID = "" Then
                                strID = sprTransDetails_Sheet1.Cells(FilteredInRowsArray(i), 0).Text
                            Else
                                strID = strID & ", " & sprTransDetails_Sheet1.Cells(FilteredInRowsArray(i), 0).Text
                            End If
                        End If
                    Else
                        If strID = "" Then
                            strID = sprTransDetails_Sheet1.Cells(FilteredInRowsArray(i), 0).Text
                        Else
                            strID = strID & ", " & sprTransDetails_Sheet1.Cells(FilteredInRowsArray(i), 0).Text
                        End If
                    End If
                Next
            End If

            If strID <> "" Then
                If strID <> "" Then
                    Dim p_strQtrTDSTransactionTableName As String = "[" & "TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "]"
                    Dim p_strDeducteeMasterTableName As String = "TDS_DeducteeDetails"
                    If blnIsMySql Then p_strQtrTDSTransactionTableName = "`" & "TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "`"
                    ' Uses the same UPDATE text as the selected-records command: a join on name,
                    ' assessee and Form 24Q, limited to the collected IDs. Rows whose names are
                    ' not in the master keep their PAN.
                    strSQL = "Update " & p_strQtrTDSTransactionTableName & IIf(blnIsMySql, ", " & p_strDeducteeMasterTableName, "") & " Set " & p_strQtrTDSTransactionTableName & ".PAN =" & p_strDeducteeMasterTableName & ".PAN " &
                             IIf(blnIsMySql, "", "From " & p_strDeducteeMasterTableName) &
                             " Where " & p_strQtrTDSTransactionTableName & ".EmployeeName = " & p_strDeducteeMasterTableName & ".DeducteeName  " &
                             " and " & p_strQtrTDSTransactionTableName & ".AssesseeNo = " & p_strDeducteeMasterTableName & ".AssesseeNo   " &
                             "And " & p_strDeducteeMasterTableName & ".FormNo ='24Q'  " & " And " & p_strQtrTDSTransactionTableName & ".AssesseeNo =" & lblAssesseeNo.Text & " And " & p_strQtrTDSTransactionTableName & ".ID IN(" & ToIdList(strID) & ")"
                    Call Connect.RunSql(strSQL)
                End If
            End If

            ' As with the selected-records command, the reload and the message follow even if no
            ' ID was collected.
            LoadAllTransaction()
            MsgBox("PAN Updated for the selected records from Deductee Master")
        End If
    End Sub

    ''' <summary>
    ''' Turns the comma-separated ID text into a list of whole numbers for an SQL IN clause. Each
    ''' piece goes through Val, so leading spaces are skipped and parsing stops at the first
    ''' non-numeric character. For example, "12, 7x, ab" becomes "12, 7, 0".
    ''' </summary>
    Private Function ToIdList(strIDs As String) As String
        Return String.Join(", ", Array.ConvertAll(strIDs.Split(","c), Function(s As String) CLng(Val(s)).ToString()))
    End Function

    ''' <summary>
    ''' Reloads the deductee master list whenever the option to include hidden deductees is toggled.
    ''' </summary>
    Private Sub chkDeducteeListWithHiddenDeductee_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeducteeListWithHiddenDeductee.CheckedChanged
        Call LoadDeducteeMaster()
    End Sub
End Class
