' Keeps the salary entry grid's derived cells in step with its input cells, and re-runs
' SalaryTaxCalculation after changes in the upper part of columns 1 and 3. It also locks or
' unlocks optional input groups according to "Y" flags in column 7. GetTDSDeducted adds up the TDS
' already deducted for one employee across the four quarters, using the year's table named from
' lblFY.Text. The rest handles the transaction grid's menu and buttons: deleting selected rows
' from both the database and the grid, printing, exporting, reloading and opening the investment
' details form. The blnFormLoad and blnShowTransaction flags are shared with the rest of the form
' and stop recalculation while the form fills the grids itself.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

Partial Public Class frmAnnualSalaryComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each derived cell written here (such as (10,1), (0,3), (4,3), (2,5)) is also an input case
    ''' of this same handler. So when that cell changes, the next total down the chain is recomputed
    ''' in turn.
    ''' </summary>
    Private Sub sprEntry_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprEntry_Sheet1.CellChanged

        ' An index of -1 does not name a single cell, so nothing is recalculated for it.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' While the form is loading or displaying a saved transaction, cells are filled in bulk.
        ' Skipping here stops recalculation from overwriting the loaded values and stops the tax
        ' calculation from running once per filled cell.
        If blnFormLoad = True Then Exit Sub
        If blnShowTransaction = True Then Exit Sub
        ' With no numeric assessee number there is no assessee to calculate for, so edits are left
        ' as typed.
        If IsNumeric(lblAssesseeNo.Text) = False Then Exit Sub

        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 6, 7, 8, 9
                        ' Val turns blank or non-numeric cells into 0, so empty inputs count as
                        ' zero. Example: rows 6, 7, 8 = 100, 50, 25 and row 9 = 30 gives row 10 =
                        ' 145.
                        sprEntry_Sheet1.Cells(10, 1).Value = Val(sprEntry_Sheet1.Cells(6, 1).Value) + Val(sprEntry_Sheet1.Cells(7, 1).Value) + Val(sprEntry_Sheet1.Cells(8, 1).Value) - Val(sprEntry_Sheet1.Cells(9, 1).Value)
                        SalaryTaxCalculation()
                    Case 10, 11
                        ' Column 1's total in row 10 plus row 11 becomes the first figure of
                        ' column 3, which feeds the column 3 chain below.
                        sprEntry_Sheet1.Cells(0, 3).Value = Val(sprEntry_Sheet1.Cells(10, 1).Value) + Val(sprEntry_Sheet1.Cells(11, 1).Value)
                        SalaryTaxCalculation()
                End Select
            Case 3
                Select Case e.Row
                    Case 0, 1, 2, 3
                        ' (4,3) = (0,3) − (1,3) − (2,3) + (3,3), floored at zero. Example: 500 −
                        ' 100 − 50 + 20 = 370, while 100 − 200 + 0 gives 0 rather than −100. IIf
                        ' evaluates both branches, so the expression is computed twice.
                        sprEntry_Sheet1.Cells(4, 3).Value = IIf(Val(sprEntry_Sheet1.Cells(0, 3).Value) - Val(sprEntry_Sheet1.Cells(1, 3).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) + Val(sprEntry_Sheet1.Cells(3, 3).Value) > 0, Val(sprEntry_Sheet1.Cells(0, 3).Value) - Val(sprEntry_Sheet1.Cells(1, 3).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) + Val(sprEntry_Sheet1.Cells(3, 3).Value), 0)
                        SalaryTaxCalculation()
                    Case 5, 6, 7
                        ' (8,3) = (4,3) less rows 5 to 7, floored at zero, the same formula as for
                        ' row 4 below.
                        sprEntry_Sheet1.Cells(8, 3).Value = IIf(Val(sprEntry_Sheet1.Cells(4, 3).Value) - Val(sprEntry_Sheet1.Cells(5, 3).Value) - Val(sprEntry_Sheet1.Cells(6, 3).Value) - Val(sprEntry_Sheet1.Cells(7, 3).Value) > 0, Val(sprEntry_Sheet1.Cells(4, 3).Value) - Val(sprEntry_Sheet1.Cells(5, 3).Value) - Val(sprEntry_Sheet1.Cells(6, 3).Value) - Val(sprEntry_Sheet1.Cells(7, 3).Value), 0)
                        SalaryTaxCalculation()
                    ' Row 4 is a derived total and also feeds column 9. It repeats the row 8
                    ' formula and also refreshes (6,9).
                    Case 4
                        sprEntry_Sheet1.Cells(8, 3).Value = IIf(Val(sprEntry_Sheet1.Cells(4, 3).Value) - Val(sprEntry_Sheet1.Cells(5, 3).Value) - Val(sprEntry_Sheet1.Cells(6, 3).Value) - Val(sprEntry_Sheet1.Cells(7, 3).Value) > 0, Val(sprEntry_Sheet1.Cells(4, 3).Value) - Val(sprEntry_Sheet1.Cells(5, 3).Value) - Val(sprEntry_Sheet1.Cells(6, 3).Value) - Val(sprEntry_Sheet1.Cells(7, 3).Value), 0)
                        SalaryTaxCalculation()
                        ' When the flag at (10,7) is "Y", (6,9) = (4,3) + (5,9). Example: 370 + 30
                        ' = 400. Any other flag value zeroes it. The same rule is repeated for
                        ' column 7 row 10 and column 9 row 5, so all three places must change
                        ' together.
                        If sprEntry_Sheet1.Cells(10, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(6, 9).Value = Val(sprEntry_Sheet1.Cells(4, 3).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                        Else
                            sprEntry_Sheet1.Cells(6, 9).Value = 0
                        End If
                    Case 9, 10
                        ' (11,3) = (9,3) − (10,3), floored at zero. Unlike the cases above, it
                        ' does not call SalaryTaxCalculation.
                        sprEntry_Sheet1.Cells(11, 3).Value = IIf(Val(sprEntry_Sheet1.Cells(9, 3).Value) - Val(sprEntry_Sheet1.Cells(10, 3).Value) > 0, Val(sprEntry_Sheet1.Cells(9, 3).Value) - Val(sprEntry_Sheet1.Cells(10, 3).Value), 0)
                    Case 11
                        ' (2,5) = (11,3) + (0,5) + (1,5). The same sum is written when (0,5) or
                        ' (1,5) changes, so any edit to one of the three refreshes it.
                        sprEntry_Sheet1.Cells(2, 5).Value = Val(sprEntry_Sheet1.Cells(11, 3).Value) + Val(sprEntry_Sheet1.Cells(0, 5).Value) + Val(sprEntry_Sheet1.Cells(1, 5).Value)
                End Select
            Case 5
                Select Case e.Row
                    Case 0, 1
                        sprEntry_Sheet1.Cells(2, 5).Value = Val(sprEntry_Sheet1.Cells(11, 3).Value) + Val(sprEntry_Sheet1.Cells(0, 5).Value) + Val(sprEntry_Sheet1.Cells(1, 5).Value)
                    Case 2, 3
                        ' (4,5) = (2,5) − (3,5), floored at zero.
                        sprEntry_Sheet1.Cells(4, 5).Value = IIf(Val(sprEntry_Sheet1.Cells(2, 5).Value) - Val(sprEntry_Sheet1.Cells(3, 5).Value) > 0, Val(sprEntry_Sheet1.Cells(2, 5).Value) - Val(sprEntry_Sheet1.Cells(3, 5).Value), 0)
                    Case 5, 6
                        If sprEntry_Sheet1.Cells(10, 7).Text = "Y" Then
                            ' (7,5) sums (5,5) and (6,5), and adds (5,9) only while the (10,7)
                            ' flag is "Y". This formula appears four times in this handler and
                            ' must be kept identical.
                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                        Else
                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value)
                        End If
                    Case 4, 7
                        ' (8,5) = (4,5) − (7,5) is not floored. A positive result is shown red.
                        ' Example: 1000 − 800 = 200 turns red, while 1000 − 1050 = −50 stays
                        ' transparent.
                        sprEntry_Sheet1.Cells(8, 5).Value = Val(sprEntry_Sheet1.Cells(4, 5).Value) - Val(sprEntry_Sheet1.Cells(7, 5).Value)
                        If Val(sprEntry_Sheet1.Cells(8, 5).Value) > 0 Then
                            sprEntry_Sheet1.Cells(8, 5).BackColor = Color.Red
                        Else
                            sprEntry_Sheet1.Cells(8, 5).BackColor = Color.Transparent
                        End If
                End Select
            ' Rows 0, 5 and 10 of column 7 are "Y" flags. Each flag unlocks a group of cells:
            ' (1..4,7), (6..9,7) and (0..5,9). White marks a group as editable and transparent
            ' marks it as locked. Locking does not clear values already entered.
            Case 7
                Select Case e.Row
                    Case 0
                        ' Any text other than "Y", including blank, locks the group.
                        If sprEntry_Sheet1.Cells(0, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(1, 7).Locked = False
                            sprEntry_Sheet1.Cells(1, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(2, 7).Locked = False
                            sprEntry_Sheet1.Cells(2, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(3, 7).Locked = False
                            sprEntry_Sheet1.Cells(3, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(4, 7).Locked = False
                            sprEntry_Sheet1.Cells(4, 7).BackColor = Color.White
                        Else
                            sprEntry_Sheet1.Cells(1, 7).Locked = True
                            sprEntry_Sheet1.Cells(1, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(2, 7).Locked = True
                            sprEntry_Sheet1.Cells(2, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(3, 7).Locked = True
                            sprEntry_Sheet1.Cells(3, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(4, 7).Locked = True
                            sprEntry_Sheet1.Cells(4, 7).BackColor = Color.Transparent
                        End If
                    Case 5
                        If sprEntry_Sheet1.Cells(5, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(6, 7).Locked = False
                            sprEntry_Sheet1.Cells(6, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(7, 7).Locked = False
                            sprEntry_Sheet1.Cells(7, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(8, 7).Locked = False
                            sprEntry_Sheet1.Cells(8, 7).BackColor = Color.White
                            sprEntry_Sheet1.Cells(9, 7).Locked = False
                            sprEntry_Sheet1.Cells(9, 7).BackColor = Color.White
                        Else
                            sprEntry_Sheet1.Cells(6, 7).Locked = True
                            sprEntry_Sheet1.Cells(6, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(7, 7).Locked = True
                            sprEntry_Sheet1.Cells(7, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(8, 7).Locked = True
                            sprEntry_Sheet1.Cells(8, 7).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(9, 7).Locked = True
                            sprEntry_Sheet1.Cells(9, 7).BackColor = Color.Transparent
                        End If
                    ' Besides locking, this flag decides whether (5,9) is counted. So (7,5) and
                    ' (6,9) are recomputed at once, adding (5,9) in or dropping it.
                    Case 10
                        If sprEntry_Sheet1.Cells(10, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(0, 9).Locked = False
                            sprEntry_Sheet1.Cells(0, 9).BackColor = Color.White
                            sprEntry_Sheet1.Cells(1, 9).Locked = False
                            sprEntry_Sheet1.Cells(1, 9).BackColor = Color.White
                            sprEntry_Sheet1.Cells(2, 9).Locked = False
                            sprEntry_Sheet1.Cells(2, 9).BackColor = Color.White
                            sprEntry_Sheet1.Cells(3, 9).Locked = False
                            sprEntry_Sheet1.Cells(3, 9).BackColor = Color.White
                            sprEntry_Sheet1.Cells(4, 9).Locked = False
                            sprEntry_Sheet1.Cells(4, 9).BackColor = Color.White
                            sprEntry_Sheet1.Cells(5, 9).Locked = False
                            sprEntry_Sheet1.Cells(5, 9).BackColor = Color.White
                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                            sprEntry_Sheet1.Cells(6, 9).Value = Val(sprEntry_Sheet1.Cells(4, 3).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                        Else
                            sprEntry_Sheet1.Cells(0, 9).Locked = True
                            sprEntry_Sheet1.Cells(0, 9).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(1, 9).Locked = True
                            sprEntry_Sheet1.Cells(1, 9).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(2, 9).Locked = True
                            sprEntry_Sheet1.Cells(2, 9).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(3, 9).Locked = True
                            sprEntry_Sheet1.Cells(3, 9).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(4, 9).Locked = True
                            sprEntry_Sheet1.Cells(4, 9).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(5, 9).Locked = True
                            sprEntry_Sheet1.Cells(5, 9).BackColor = Color.Transparent
                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value)
                            sprEntry_Sheet1.Cells(6, 9).Value = 0
                        End If
                End Select
            ' In column 9, row 5 feeds both (6,9) and (7,5), while row 9 affects only (7,5). Both
            ' follow the (10,7) flag the same way as the other copies.
            Case 9
                Select Case e.Row
                    Case 5
                        If sprEntry_Sheet1.Cells(10, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(6, 9).Value = Val(sprEntry_Sheet1.Cells(4, 3).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                        Else
                            sprEntry_Sheet1.Cells(6, 9).Value = 0
                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value)
                        End If
                    Case 9
                        If sprEntry_Sheet1.Cells(10, 7).Text = "Y" Then
                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value) + Val(sprEntry_Sheet1.Cells(5, 9).Value)
                        Else
                            sprEntry_Sheet1.Cells(7, 5).Value = Val(sprEntry_Sheet1.Cells(5, 5).Value) + Val(sprEntry_Sheet1.Cells(6, 5).Value)
                        End If
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Queries the year's salary TDS table grouped by quarter and return type. It matches on PAN
    ''' when CheckPan accepts it, otherwise on employee name. For each of Q1 to Q4, it takes the
    ''' Revised sum if one exists, else the Original sum. Example: Q1 Original 1000, Q1 Revised
    ''' 1200, Q2 Original 500 gives 1700. The result is 0 when the table does not exist or an error
    ''' occurs.
    ''' </summary>
    Private Function GetTDSDeducted(ByVal strPAN As String, ByVal strName As String) As Double

        On Error GoTo MyError
        ' This 0 is what the function returns when the error path exits through Exit Function.
        GetTDSDeducted = 0

        Dim strSql As String = ""
        Dim dblTotTDSDeducted As Double = 0
        ' Transaction tables are per financial year, named from the FY label. A missing table for
        ' the year simply yields 0.
        Dim strTransTable As String = "TDS_SalaryTDSTransaction_" & lblFY.Text
        If CheckTableExist(strTransTable) = True Then
            If CheckPan(strPAN) = True Then
                ' Single quotes in the PAN are doubled so they stay inside the SQL string literal.
                ' The name query below does the same.
                strSql = "Select Quarter,ReturnType,isnull(Sum(TotalTDS),0) as TDSDeducted From " & strTransTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And PAN='" & Replace(strPAN, "'", "''") & "' Group By Quarter,ReturnType Order By Quarter,ReturnType"
            Else
                strSql = "Select Quarter,ReturnType,isnull(Sum(TotalTDS),0) as TDSDeducted From " & strTransTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And EmployeeName='" & Replace(strName, "'", "''") & "' Group By Quarter,ReturnType Order By Quarter,ReturnType"
            End If
            Dim dTable As DataTable = GetTable(strSql)
            ' Revised takes precedence over Original within a quarter, and the two are never added
            ' together. Rows with any other ReturnType or Quarter value are ignored.
            If dTable.Select("Quarter='Q1' And ReturnType='Revised'").Length > 0 Then
                dblTotTDSDeducted += dTable.Select("Quarter='Q1' And ReturnType='Revised'")(0).Item("TDSDeducted")
            Else
                If dTable.Select("Quarter='Q1' And ReturnType='Original'").Length > 0 Then
                    dblTotTDSDeducted += dTable.Select("Quarter='Q1' And ReturnType='Original'")(0).Item("TDSDeducted")
                End If
            End If
            If dTable.Select("Quarter='Q2' And ReturnType='Revised'").Length > 0 Then
                dblTotTDSDeducted += dTable.Select("Quarter='Q2' And ReturnType='Revised'")(0).Item("TDSDeducted")
            Else
                If dTable.Select("Quarter='Q2' And ReturnType='Original'").Length > 0 Then
                    dblTotTDSDeducted += dTable.Select("Quarter='Q2' And ReturnType='Original'")(0).Item("TDSDeducted")
                End If
            End If
            If dTable.Select("Quarter='Q3' And ReturnType='Revised'").Length > 0 Then
                dblTotTDSDeducted += dTable.Select("Quarter='Q3' And ReturnType='Revised'")(0).Item("TDSDeducted")
            Else
                If dTable.Select("Quarter='Q3' And ReturnType='Original'").Length > 0 Then
                    dblTotTDSDeducted += dTable.Select("Quarter='Q3' And ReturnType='Original'")(0).Item("TDSDeducted")
                End If
            End If
            If dTable.Select("Quarter='Q4' And ReturnType='Revised'").Length > 0 Then
                dblTotTDSDeducted += dTable.Select("Quarter='Q4' And ReturnType='Revised'")(0).Item("TDSDeducted")
            Else
                If dTable.Select("Quarter='Q4' And ReturnType='Original'").Length > 0 Then
                    dblTotTDSDeducted += dTable.Select("Quarter='Q4' And ReturnType='Original'")(0).Item("TDSDeducted")
                End If
            End If
        End If

        Return dblTotTDSDeducted

MyExit:
        Exit Function
' Shows the error text and resumes at MyExit, so the caller receives 0 instead of an exception.
MyError:
        MsgBox("Error at frmAnnualSalaryComputation : GetTDSDeducted" & vbCrLf & Err.Description, vbInformation)
        Resume MyExit

    End Function

    ''' <summary>
    ''' Deletes every row covered by any selection range, after a Yes/No confirmation. Each row's ID
    ''' in column 0 is deleted from the year's annual salary transaction table, then the row is
    ''' removed from the grid.
    ''' </summary>
    Private Sub DeleteTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteTransactionToolStripMenuItem.Click
        If MsgBox("Do you want to Delete this Transaction?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim i As Integer
            Dim lngID As Long = 0
            Dim lngCnt As Long = 0
            ' Overlapping selection ranges can cover the same row twice. The Contains check keeps
            ' each row index once, so no row is deleted twice.
            Dim lstRows As New System.Collections.Generic.List(Of Integer)
            For i = 0 To sprTransDetails_Sheet1.SelectionCount - 1
                Dim crSel As FarPoint.Win.Spread.Model.CellRange = sprTransDetails_Sheet1.GetSelection(i)
                For intRow As Integer = crSel.Row To crSel.Row + crSel.RowCount - 1
                    If Not lstRows.Contains(intRow) Then lstRows.Add(intRow)
                Next
            Next
            ' Rows are processed from highest index to lowest, so removing one row does not shift
            ' the indexes of rows still waiting to be removed.
            lstRows.Sort()
            lstRows.Reverse()
            For Each intDelRow As Integer In lstRows
                lngID = Val(sprTransDetails_Sheet1.Cells(intDelRow, 0).Value)
                ' Rows without a positive ID have no database record and are left in the grid
                ' untouched.
                If lngID > 0 Then
                    Dim strSql As String = ""
                    Dim strTransTable As String = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text
                    strSql = "Delete From " & strTransTable & " Where ID=" & lngID
                    ' The database delete runs before the grid row is removed, one statement per
                    ' row.
                    RunSql(strSql)
                    sprTransDetails_Sheet1.RemoveRows(intDelRow, 1)
                End If
            Next
            ' This message is shown even when no selected row had an ID.
            MsgBox("Deletion Process Completed Successfully.")
        End If
    End Sub

    Private Sub PreviewPrintTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintTableToolStripMenuItem.Click
        ' The print title combines the deductor name, financial year and return type shown on the
        ' form.
        PrintSpreadSheet(sprTransDetails, "Annual Salary Annexure - Employer : " & lblDeductorName.Text & ", F.Y. " & lblFY.Text & " - " & lblReturnType.Text, "GalreRen e-TDS")
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ExportSpreadsheetToExcel(sprTransDetails)
    End Sub

    ''' <summary>
    ''' Changing the PAN flag reloads the transaction list, except during form load, when the list
    ''' is filled by the load itself.
    ''' </summary>
    Private Sub cboPANFlag_Click(sender As Object, e As EventArgs) Handles cboPANFlag.Click
        If blnFormLoad = True Then Exit Sub
        LoadAllTransaction()
    End Sub

    ''' <summary>
    ''' Passes this form's assessee, deductor, return type and year to the default
    ''' frmInvestmentDetails instance, then shows it. Repeated clicks reuse and refresh the same
    ''' window.
    ''' </summary>
    Private Sub btnF8_Click(sender As Object, e As EventArgs) Handles btnF8.Click
        My.Forms.frmInvestmentDetails.lblAssesseeNo.Text = lblAssesseeNo.Text
        My.Forms.frmInvestmentDetails.lblDeductorName.Text = lblDeductorName.Text
        My.Forms.frmInvestmentDetails.lblReturnType.Text = lblReturnType.Text
        My.Forms.frmInvestmentDetails.lblFY.Text = lblFY.Text
        My.Forms.frmInvestmentDetails.Show()
        My.Forms.frmInvestmentDetails.BringToFront()

        ' LoadMasterDetails is called only after the labels have been copied, so it runs with this
        ' assessee's values already in place.
        My.Forms.frmInvestmentDetails.LoadMasterDetails()
    End Sub

    Private Sub sprEntry_CellClick(sender As Object, e As CellClickEventArgs) Handles sprEntry.CellClick

    End Sub
End Class
