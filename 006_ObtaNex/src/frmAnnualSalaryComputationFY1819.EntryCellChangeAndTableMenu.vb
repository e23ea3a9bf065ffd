' Recalculates the salary entry grid whenever one of its cells is edited, and serves the
' transaction table's menu commands: deleting selected rows, previewing or printing the table, and
' exporting it to Excel. The cell handler works as a hand-written spreadsheet: each edited column
' and row feeds fixed result cells, and several of those results are themselves inputs to later
' rows. Column 1 feeds cell (0,3), and column 3 feeds column 5. The "Y" flags in column 7 lock or
' unlock the input blocks in columns 7 and 9. GetTDSDeducted totals the four quarters' TDS for one
' employee from the year's table, and the delete command removes rows from both the database table
' and the grid.
Partial Public Class frmAnnualSalaryComputationFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each case reads its inputs with Val, so blank or non-numeric cells count as 0, and then
    ''' writes a computed cell. Only the branches in columns 1 and 3 that feed rows 5 to 8 call
    ''' SalaryTaxCalculation afterwards; the others only update cells.
    ''' </summary>
    Private Sub sprEntry_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprEntry_Sheet1.CellChanged
        ' Header clicks (row or column -1) are ignored. While either load or display flag is set,
        ' or no numeric assessee number is shown, no edit is recalculated.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        If blnFormLoad = True Then Exit Sub
        If blnShowTransaction = True Then Exit Sub
        If IsNumeric(lblAssesseeNo.Text) = False Then Exit Sub
        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 6, 7, 8, 9
                        ' Row 10 = rows 6 + 7 + 8 − row 9; e.g. 100000 + 20000 + 5000 − 10000 =
                        ' 115000.
                        sprEntry_Sheet1.Cells(10, 1).Value = Val(sprEntry_Sheet1.Cells(6, 1).Value) + Val(sprEntry_Sheet1.Cells(7, 1).Value) + Val(sprEntry_Sheet1.Cells(8, 1).Value) - Val(sprEntry_Sheet1.Cells(9, 1).Value)
                        SalaryTaxCalculation()
                    Case 10, 11
                        ' The column-1 subtotal of row 10 plus row 11 becomes cell (0,3), the
                        ' first input of the column-3 computation.
                        sprEntry_Sheet1.Cells(0, 3).Value = Val(sprEntry_Sheet1.Cells(10, 1).Value) + Val(sprEntry_Sheet1.Cells(11, 1).Value)
                        SalaryTaxCalculation()
                End Select
            Case 3
                Select Case e.Row
                    Case 0, 1, 2, 3, 4
                        ' The year labels are compared as text, so "2018-2019" falls below
                        ' "2019-2020" and takes the 40000 cap, while "2019-2020" and later take
                        ' 50000.
                        If lblFY.Text >= "2019-2020" Then
                            ' Cell (1,3) is the smaller of cell (0,3) and the cap; e.g. 30000
                            ' stays 30000, and 300000 becomes 50000.
                            sprEntry_Sheet1.Cells(1, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(0, 3).Value) < 50000, Val(sprEntry_Sheet1.Cells(0, 3).Value), 50000))
                        Else
                            sprEntry_Sheet1.Cells(1, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(0, 3).Value) < 40000, Val(sprEntry_Sheet1.Cells(0, 3).Value), 40000))
                        End If
                        ' Row 5 = max(0, row 0 − row 1 − row 2 − row 3 + row 4); e.g. 300000 −
                        ' 50000 − 2500 − 0 + 0 = 247500, while a negative result is written as 0.
                        sprEntry_Sheet1.Cells(5, 3).Value = IIf(Val(sprEntry_Sheet1.Cells(0, 3).Value) - Val(sprEntry_Sheet1.Cells(1, 3).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) - Val(sprEntry_Sheet1.Cells(3, 3).Value) + Val(sprEntry_Sheet1.Cells(4, 3).Value) > 0, Val(sprEntry_Sheet1.Cells(0, 3).Value) - Val(sprEntry_Sheet1.Cells(1, 3).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) - Val(sprEntry_Sheet1.Cells(3, 3).Value) + Val(sprEntry_Sheet1.Cells(4, 3).Value), 0)
                        SalaryTaxCalculation()
                    Case 6, 7
                        ' Row 8 = max(0, row 5 − row 6 − row 7), so deductions larger than row 5
                        ' give 0 rather than a negative figure.
                        sprEntry_Sheet1.Cells(8, 3).Value = IIf(Val(sprEntry_Sheet1.Cells(5, 3).Value) - Val(sprEntry_Sheet1.Cells(6, 3).Value) - Val(sprEntry_Sheet1.Cells(7, 3).Value) > 0, Val(sprEntry_Sheet1.Cells(5, 3).Value) - Val(sprEntry_Sheet1.Cells(6, 3).Value) - Val(sprEntry_Sheet1.Cells(7, 3).Value), 0)
                        SalaryTaxCalculation()
                    Case 5
                        ' The row-5 branch repeats the row-8 formula because row 5 is one of its
                        ' inputs, and it also refreshes cell (6,9).
                        sprEntry_Sheet1.Cells(8, 3).Value = IIf(Val(sprEntry_Sheet1.Cells(5, 3).Value) - Val(sprEntry_Sheet1.Cells(6, 3).Value) - Val(sprEntry_Sheet1.Cells(7, 3).Value) > 0, Val(sprEntry_Sheet1.Cells(5, 3).Value) - Val(sprEntry_Sheet1.Cells(6, 3).Value) - Val(sprEntry_Sheet1.Cells(7, 3).Value), 0)
                        SalaryTaxCalculation()
                        ' When the flag in (10,7) is "Y", cell (6,9) = (5,3) + (5,9); otherwise it
                        ' is cleared to 0, so no stale sum remains.
                        If sprEntry_Sheet1.Cells(10, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(6, 9).Value = Val(sprEntry_Sheet1.Cells(5, 3).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                        Else
                            sprEntry_Sheet1.Cells(6, 9).Value = 0
                        End If
                    Case 9, 10
                        ' Row 11 = max(0, row 9 − row 10).
                        sprEntry_Sheet1.Cells(11, 3).Value = IIf(Val(sprEntry_Sheet1.Cells(9, 3).Value) - Val(sprEntry_Sheet1.Cells(10, 3).Value) > 0, Val(sprEntry_Sheet1.Cells(9, 3).Value) - Val(sprEntry_Sheet1.Cells(10, 3).Value), 0)
                    Case 11
                        ' Cell (2,5) sums (11,3), (0,5) and (1,5). The same formula is repeated
                        ' under column 5 rows 0 and 1, so an edit to any of its three inputs
                        ' refreshes it.
                        sprEntry_Sheet1.Cells(2, 5).Value = Val(sprEntry_Sheet1.Cells(11, 3).Value) + Val(sprEntry_Sheet1.Cells(0, 5).Value) + Val(sprEntry_Sheet1.Cells(1, 5).Value)
                End Select
            Case 5
                Select Case e.Row
                    Case 0, 1
                        sprEntry_Sheet1.Cells(2, 5).Value = Val(sprEntry_Sheet1.Cells(11, 3).Value) + Val(sprEntry_Sheet1.Cells(0, 5).Value) + Val(sprEntry_Sheet1.Cells(1, 5).Value)
                    Case 2, 3
                        ' Cell (4,5) = max(0, (2,5) − (3,5)).
                        sprEntry_Sheet1.Cells(4, 5).Value = IIf(Val(sprEntry_Sheet1.Cells(2, 5).Value) - Val(sprEntry_Sheet1.Cells(3, 5).Value) > 0, Val(sprEntry_Sheet1.Cells(2, 5).Value) - Val(sprEntry_Sheet1.Cells(3, 5).Value), 0)
                    Case 5, 6
                        If sprEntry_Sheet1.Cells(10, 7).Text = "Y" Then
                            ' With the (10,7) flag "Y", cell (5,9) is added to the total in (7,5);
                            ' e.g. 40000 + 5000 + 3000 = 48000, or 45000 without the flag.
                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                        Else
                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value)
                        End If
                    Case 4, 7
                        ' Cell (8,5) = (4,5) − (7,5) and may be negative; e.g. 60000 − 45000 =
                        ' 15000 turns the cell red, while 43000 − 45000 = −2000 leaves it
                        ' transparent.
                        sprEntry_Sheet1.Cells(8, 5).Value = Val(sprEntry_Sheet1.Cells(4, 5).Value) - Val(sprEntry_Sheet1.Cells(7, 5).Value)
                        If Val(sprEntry_Sheet1.Cells(8, 5).Value) > 0 Then sprEntry_Sheet1.Cells(8, 5).BackColor = System.Drawing.Color.Red Else sprEntry_Sheet1.Cells(8, 5).BackColor = System.Drawing.Color.Transparent
                End Select
            Case 7
                Select Case e.Row
                    Case 0
                        ' Only an exact "Y" unlocks rows 1–4 of column 7 and shows them white. Any
                        ' other text locks them and makes them transparent, but their values are
                        ' kept.
                        If sprEntry_Sheet1.Cells(0, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(1, 7).Locked = False : sprEntry_Sheet1.Cells(1, 7).BackColor = System.Drawing.Color.White
                            sprEntry_Sheet1.Cells(2, 7).Locked = False : sprEntry_Sheet1.Cells(2, 7).BackColor = System.Drawing.Color.White
                            sprEntry_Sheet1.Cells(3, 7).Locked = False : sprEntry_Sheet1.Cells(3, 7).BackColor = System.Drawing.Color.White
                            sprEntry_Sheet1.Cells(4, 7).Locked = False : sprEntry_Sheet1.Cells(4, 7).BackColor = System.Drawing.Color.White
                        Else
                            sprEntry_Sheet1.Cells(1, 7).Locked = True : sprEntry_Sheet1.Cells(1, 7).BackColor = System.Drawing.Color.Transparent
                            sprEntry_Sheet1.Cells(2, 7).Locked = True : sprEntry_Sheet1.Cells(2, 7).BackColor = System.Drawing.Color.Transparent
                            sprEntry_Sheet1.Cells(3, 7).Locked = True : sprEntry_Sheet1.Cells(3, 7).BackColor = System.Drawing.Color.Transparent
                            sprEntry_Sheet1.Cells(4, 7).Locked = True : sprEntry_Sheet1.Cells(4, 7).BackColor = System.Drawing.Color.Transparent
                        End If
                    Case 5
                        If sprEntry_Sheet1.Cells(5, 7).Text = "Y" Then
                            ' The same lock rule applies to rows 6–9 of column 7, driven by the
                            ' flag in row 5.
                            sprEntry_Sheet1.Cells(6, 7).Locked = False : sprEntry_Sheet1.Cells(6, 7).BackColor = System.Drawing.Color.White
                            sprEntry_Sheet1.Cells(7, 7).Locked = False : sprEntry_Sheet1.Cells(7, 7).BackColor = System.Drawing.Color.White
                            sprEntry_Sheet1.Cells(8, 7).Locked = False : sprEntry_Sheet1.Cells(8, 7).BackColor = System.Drawing.Color.White
                            sprEntry_Sheet1.Cells(9, 7).Locked = False : sprEntry_Sheet1.Cells(9, 7).BackColor = System.Drawing.Color.White
                        Else
                            sprEntry_Sheet1.Cells(6, 7).Locked = True : sprEntry_Sheet1.Cells(6, 7).BackColor = System.Drawing.Color.Transparent
                            sprEntry_Sheet1.Cells(7, 7).Locked = True : sprEntry_Sheet1.Cells(7, 7).BackColor = System.Drawing.Color.Transparent
                            sprEntry_Sheet1.Cells(8, 7).Locked = True : sprEntry_Sheet1.Cells(8, 7).BackColor = System.Drawing.Color.Transparent
                            sprEntry_Sheet1.Cells(9, 7).Locked = True : sprEntry_Sheet1.Cells(9, 7).BackColor = System.Drawing.Color.Transparent
                        End If
                    Case 10
                        ' The (10,7) flag controls rows 0–5 of column 9. Cell (5,9) also enters
                        ' (7,5) and (6,9), so both totals are recomputed here with or without it.
                        If sprEntry_Sheet1.Cells(10, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(0, 9).Locked = False : sprEntry_Sheet1.Cells(0, 9).BackColor = System.Drawing.Color.White
                            sprEntry_Sheet1.Cells(1, 9).Locked = False : sprEntry_Sheet1.Cells(1, 9).BackColor = System.Drawing.Color.White
                            sprEntry_Sheet1.Cells(2, 9).Locked = False : sprEntry_Sheet1.Cells(2, 9).BackColor = System.Drawing.Color.White
                            sprEntry_Sheet1.Cells(3, 9).Locked = False : sprEntry_Sheet1.Cells(3, 9).BackColor = System.Drawing.Color.White
                            sprEntry_Sheet1.Cells(4, 9).Locked = False : sprEntry_Sheet1.Cells(4, 9).BackColor = System.Drawing.Color.White
                            sprEntry_Sheet1.Cells(5, 9).Locked = False : sprEntry_Sheet1.Cells(5, 9).BackColor = System.Drawing.Color.White

                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                            sprEntry_Sheet1.Cells(6, 9).Value = Val(sprEntry_Sheet1.Cells(5, 3).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                        Else
                            sprEntry_Sheet1.Cells(0, 9).Locked = True : sprEntry_Sheet1.Cells(0, 9).BackColor = System.Drawing.Color.Transparent
                            sprEntry_Sheet1.Cells(1, 9).Locked = True : sprEntry_Sheet1.Cells(1, 9).BackColor = System.Drawing.Color.Transparent
                            sprEntry_Sheet1.Cells(2, 9).Locked = True : sprEntry_Sheet1.Cells(2, 9).BackColor = System.Drawing.Color.Transparent
                            sprEntry_Sheet1.Cells(3, 9).Locked = True : sprEntry_Sheet1.Cells(3, 9).BackColor = System.Drawing.Color.Transparent
                            sprEntry_Sheet1.Cells(4, 9).Locked = True : sprEntry_Sheet1.Cells(4, 9).BackColor = System.Drawing.Color.Transparent
                            sprEntry_Sheet1.Cells(5, 9).Locked = True : sprEntry_Sheet1.Cells(5, 9).BackColor = System.Drawing.Color.Transparent

                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value)
                            sprEntry_Sheet1.Cells(6, 9).Value = 0
                        End If
                End Select
            Case 9
                Select Case e.Row
                    Case 5
                        ' Editing (5,9) refreshes both totals that include it, but only while the
                        ' (10,7) flag is "Y".
                        If sprEntry_Sheet1.Cells(10, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(6, 9).Value = Val(sprEntry_Sheet1.Cells(5, 3).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                        Else
                            sprEntry_Sheet1.Cells(6, 9).Value = 0
                        End If
                    Case 9
                        If sprEntry_Sheet1.Cells(10, 7).Text = "Y" Then
                            ' Column 9 row 9 re-derives (7,5) with the same flag rule as column 5
                            ' rows 5 and 6.
                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                        Else
                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value)
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Returns 0 when the year's table is missing or an error occurs, because the return value is
    ''' only assigned on the success path.
    ''' </summary>
    Private Function GetTDSDeducted(strPAN As String, strName As String) As Double

        On Error GoTo ErrHandler

        Dim strQry As String = "", da As New SqlClient.SqlDataAdapter, ds As New DataSet, dt As New DataTable
        Dim dblTDSDeducted As Double = 0
        Dim strTblName As String

        ' The table name carries the financial-year label from the form, so each year is read from
        ' its own table.
        strTblName = "TDS_SalaryTDSTransaction_" & lblFY.Text
        CheckDatabaseConnection()
        ' CheckDatabaseConnection runs first so that the table check and the query below use an
        ' open connection.
        If CheckTableExist(strTblName) = False Then
            GoTo ExitHandler
        End If
        ' A PAN that passes CheckPan filters rows by PAN; otherwise rows are matched on the
        ' employee name.
        If CheckPan(strPAN) = True Then
            strQry = "Select Quarter,ReturnType,isnull(Sum(TotalTDS),0) as TDSDeducted " & vbCrLf &
                     "From " & strTblName & " Where AssesseeNo=@AssesseeNo And PAN=@PAN Group By Quarter,ReturnType Order By Quarter,ReturnType"
        Else
            strQry = "Select Quarter,ReturnType,isnull(Sum(TotalTDS),0) as TDSDeducted From " & strTblName & " Where AssesseeNo=@AssesseeNo And EmployeeName=@EmployeeName Group By Quarter,ReturnType Order By Quarter,ReturnType"
        End If

        If blnIsMySql Then
            ' MySQL spells ISNULL as IFNULL and quotes the year's table (its name holds the year's "-").
            Dim adp As New MySql.Data.MySqlClient.MySqlDataAdapter("Select Quarter,ReturnType,IFNULL(Sum(TotalTDS),0) as TDSDeducted From `" & strTblName & "` Where AssesseeNo=@AssesseeNo And " _
                & If(CheckPan(strPAN), "PAN=@PAN", "EmployeeName=@EmployeeName") & " Group By Quarter,ReturnType Order By Quarter,ReturnType", cnTPTDSMySql)
            adp.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            ' Both parameters are always supplied, even though the query uses only one. Nothing is
            ' replaced by an empty string because a parameter whose value is Nothing is not sent.
            adp.SelectCommand.Parameters.AddWithValue("@PAN", If(strPAN, ""))
            adp.SelectCommand.Parameters.AddWithValue("@EmployeeName", If(strName, ""))
            adp.Fill(ds, "GetTDS")
        Else
            da = New SqlClient.SqlDataAdapter(strQry, cnTPTDS)
            da.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            da.SelectCommand.Parameters.AddWithValue("@PAN", If(strPAN, ""))
            da.SelectCommand.Parameters.AddWithValue("@EmployeeName", If(strName, ""))
            da.Fill(ds, "GetTDS")
        End If
        ' The grouped result has at most one row per quarter and return type, so the (0) index
        ' below reads that group's sum.
        dt = ds.Tables("GetTDS")

        ' For each quarter, a Revised total replaces the Original one instead of adding to it. For
        ' example, Q1 Original 1000, Q1 Revised 1200 and Q2 Original 500 give 1200 + 500 = 1700. A
        ' quarter with neither type adds nothing.
        If dt.Select("Quarter='Q1' And ReturnType='Revised'").Length > 0 Then
            dblTDSDeducted += dt.Select("Quarter='Q1' And ReturnType='Revised'")(0)("TDSDeducted")
        Else
            If dt.Select("Quarter='Q1' And ReturnType='Original'").Length > 0 Then dblTDSDeducted += dt.Select("Quarter='Q1' And ReturnType='Original'")(0)("TDSDeducted")
        End If

        If dt.Select("Quarter='Q2' And ReturnType='Revised'").Length > 0 Then
            dblTDSDeducted += dt.Select("Quarter='Q2' And ReturnType='Revised'")(0)("TDSDeducted")
        Else
            If dt.Select("Quarter='Q2' And ReturnType='Original'").Length > 0 Then dblTDSDeducted += dt.Select("Quarter='Q2' And ReturnType='Original'")(0)("TDSDeducted")
        End If

        If dt.Select("Quarter='Q3' And ReturnType='Revised'").Length > 0 Then
            dblTDSDeducted += dt.Select("Quarter='Q3' And ReturnType='Revised'")(0)("TDSDeducted")
        Else
            If dt.Select("Quarter='Q3' And ReturnType='Original'").Length > 0 Then dblTDSDeducted += dt.Select("Quarter='Q3' And ReturnType='Original'")(0)("TDSDeducted")
        End If

        If dt.Select("Quarter='Q4' And ReturnType='Revised'").Length > 0 Then
            dblTDSDeducted += dt.Select("Quarter='Q4' And ReturnType='Revised'")(0)("TDSDeducted")
        Else
            If dt.Select("Quarter='Q4' And ReturnType='Original'").Length > 0 Then dblTDSDeducted += dt.Select("Quarter='Q4' And ReturnType='Original'")(0)("TDSDeducted")
        End If

        Return dblTDSDeducted

' The missing-table path lands here and leaves the result at 0.
ExitHandler:
        Exit Function
ErrHandler:
        ' After the message is shown, Resume jumps to ExitHandler, so the caller receives 0
        ' instead of an exception.
        MsgBox("Error at frmAnnualSalaryComputationFY1819 : GetTDSDeducted" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Function

    ''' <summary>
    ''' Selected rows are deleted from the year's annual-salary table and then from the grid.
    ''' Nothing changes unless the user answers Yes.
    ''' </summary>
    Private Sub DeleteTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteTransactionToolStripMenuItem.Click
        If MsgBox("Do you want to Delete this Transaction?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim intTblRowCount As Integer, lngAssesseeID As Long = 0, lngID As Long = 0

            ' Every row of each selection range is read, last row first. The ID comes from column 0.
            Dim lstRows As New System.Collections.Generic.List(Of Integer)
            ' A selection may hold several ranges, and the ranges may overlap; Contains keeps each
            ' row index only once.
            For intTblRowCount = 0 To sprTransDetails_Sheet1.SelectionCount - 1
                Dim crSel As FarPoint.Win.Spread.Model.CellRange = sprTransDetails_Sheet1.GetSelection(intTblRowCount)
                For intSelRow As Integer = crSel.Row To crSel.Row + crSel.RowCount - 1
                    If Not lstRows.Contains(intSelRow) Then lstRows.Add(intSelRow)
                Next
            Next
            ' Rows are processed from the bottom up because RemoveRows shifts later rows up. With
            ' rows 2 and 5 selected, deleting row 2 first would move the old row 5 to 4, and the
            ' wrong row would then be removed.
            lstRows.Sort()
            lstRows.Reverse()
            For Each intRow As Integer In lstRows
                ' The record ID is read from column 0. A blank or non-numeric cell gives 0, and
                ' that row is skipped and stays in the grid.
                lngID = Val(sprTransDetails_Sheet1.Cells(intRow, 0).Value)

                If lngID > 0 Then
                    Dim cmdGetData As New SqlClient.SqlCommand
                    Dim strQry As String = ""
                    Dim strTblName As String = ""

                    strTblName = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text
                    ' The ID is a Long from Val, so only a number is placed in the SQL text.
                    strQry = "Delete From " & strTblName & " Where ID=" & lngID
                    CheckDatabaseConnection()
                    If blnIsMySql Then
                        ' On MySQL the year's table is named with "_" for the "-" of the year, as the form saves it.
                        Dim cmdMySql As New MySql.Data.MySqlClient.MySqlCommand("Delete From `TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("-", "_") & "` Where ID=@ID", cnTPTDSMySql)
                        cmdMySql.Parameters.AddWithValue("@ID", lngID)
                        cmdMySql.ExecuteNonQuery()
                    Else
                        cmdGetData = New SqlClient.SqlCommand(strQry, cnTPTDS)
                        cmdGetData.ExecuteNonQuery()
                    End If

                    ' The grid row is removed only after the database delete has run. If the
                    ' delete raises an error, the row stays in the grid.
                    sprTransDetails_Sheet1.RemoveRows(intRow, 1)
                End If
            Next
            ' The completion message appears even if no selected row had an ID.
            MsgBox("Deletion Process Completed Successfully.", MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub PreviewPrintTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintTableToolStripMenuItem.Click
        ' The print title combines the employer name, the financial year and the return type shown
        ' on the form.
        PrintSpreadSheet(sprTransDetails, "Annual Salary Annexure - Employer : " & lblDeductorName.Text & ", F.Y. " & lblFY.Text & " - " & lblReturnType.Text, "TaxPro e-TDS")
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ' Exports the transaction table, not the entry grid.
        ExportSpreadsheetToExcel(sprTransDetails)
    End Sub
End Class
