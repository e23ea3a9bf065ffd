' Handlers on the annual salary computation form that delete or correct rows in a per-year
' transaction table, whose name is "TDS_AnnualSalaryTDSTransaction_" plus the financial-year
' label. The PAN handlers read row IDs from the grid, taking only filtered-in rows when the row
' filter returns a list and every non-empty row otherwise. They join the IDs into a comma list,
' and SqlIdList turns each ID into a number before it reaches an IN clause. Each data-changing
' handler asks for confirmation, writes to the database, then calls LoadAllTransaction so the grid
' shows the stored values.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports FarPoint.Win.Spread

Partial Public Class frmAnnualSalaryComputation
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Asks once for confirmation, then runs the delete once and reloads the grid.
    ''' </summary>
    Private Sub DeleteAllTransactionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllTransactionToolStripMenuItem.Click


        If MsgBox("Do you want to Delete All Transaction?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim CMD As New SqlClient.SqlCommand
                Dim sSql As String = ""
                Dim sTable As String = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text
                ' The return type is quoted with embedded apostrophes doubled. The assessee number
                ' goes through SqlNumber, which throws on non-numeric text, and this handler has
                ' no error trap of its own.
                sSql = "Delete From " & sTable & " Where ReturnType='" & Me.lblReturnType.Text.Replace("'", "''") & "'" & _
                    " And AssesseeNo =" & SqlNumber(Me.lblAssesseeNo.Text)
                RunSql(sSql)
                LoadAllTransaction()
            MsgBox("Deletion Process Completed Successfully.")
        End If
    End Sub

    Private Sub UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Click


        On Error GoTo PROC_ERR

        ' The filter returns the indexes of rows that pass the current row filter. When it returns
        ' Nothing, the loops below scan rows 0 to NonEmptyRowCount - 1 by index instead.
        Dim f As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim totalVisibleRows() As Integer = f.GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Update PAN as per the Name from Deductee Master for the Selected Records.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim sSQL, sID As String
            Dim i As Integer
            sID = ""
            ' If nothing in the grid is selected, the handler ends without reloading and without
            ' any message.
            If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
                If totalVisibleRows Is Nothing Then
                    For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) Then
                            ' For a Revised return, only rows whose column 1 reads "Add" are
                            ' collected. For any other return type, every selected row is taken.
                            If lblReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                                    If sID = "" Then
                                        ' Column 0 holds the transaction ID. IDs are collected as
                                        ' text such as "12, 15, 20", which SqlIdList later splits
                                        ' on the commas.
                                        sID = sprTransDetails_Sheet1.Cells(i, 0).Text
                                    Else
                                        sID = sID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                    End If
                                End If
                            Else
                                If sID = "" Then
                                    sID = sprTransDetails_Sheet1.Cells(i, 0).Text
                                Else
                                    sID = sID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                End If
                            End If

                        End If
                    Next
                Else
                    For i = 0 To totalVisibleRows.Length - 1
                        ' Only filtered-in rows are checked for selection here. A selected row
                        ' that the filter hides is therefore never collected.
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(totalVisibleRows(i)) Then
                            If lblReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 1).Text = "Add" Then
                                    If sID = "" Then
                                        sID = sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 0).Text
                                    Else
                                        sID = sID & ", " & sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 0).Text
                                    End If
                                End If
                            Else
                                If sID = "" Then
                                    sID = sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 0).Text
                                Else
                                    sID = sID & ", " & sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 0).Text
                                End If
                            End If

                        End If
                    Next
                End If

                If sID <> "" Then
                    If sID <> "" Then
                        Dim sTable As String = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text
                        Dim sTable1 As String = "TDS_DeducteeDetails"
                        ' This is an UPDATE ... FROM join. A transaction row gets the master PAN
                        ' only when its EmployeeName equals a DeducteeName under the same assessee
                        ' and the master row is for form 24Q. Listed rows with no matching name
                        ' keep their current PAN.
                        sSQL = "Update " & sTable & " Set [" & sTable & "].PAN =[" & sTable1 & "].PAN " & vbCrLf _
                            & " From [" & sTable1 & "] Where [" & sTable & "].EmployeeName = [" & sTable1 & "].DeducteeName " & _
                            "  and [" & sTable & "].AssesseeNo = [" & sTable1 & "].AssesseeNo  " & _
                            " And [" & sTable1 & "].FormNo ='24Q'  " & _
                            " And [" & sTable & "].AssesseeNo =" & SqlNumber(Me.lblAssesseeNo.Text) & _
                            " And [" & sTable & "].ID IN(" & SqlIdList(sID) & ")"

                        RunSql(sSQL)
                    End If
                End If

                ' The reload and the message below run even when no row qualified and no update
                ' was sent.
                LoadAllTransaction()

                MsgBox("PAN Updated for the selected records from Deductee Master")

            End If
        End If
PROC_EXIT:
        Exit Sub
PROC_ERR:
        ' The error description is shown to the user. Resume PROC_EXIT clears the error and leaves
        ' the handler, so a conversion failure in SqlNumber ends here with nothing written.
        MsgBox("Error at frmAnnualSalaryComputation : UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
    Private Sub UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Click

        On Error GoTo PROC_ERR

        ' The selection is ignored here. Every filtered-in row, or every non-empty row when there
        ' is no filter list, is a candidate, still limited to "Add" rows for Revised returns.
        Dim f As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim totalVisibleRows() As Integer = f.GetIntersectedFilteredInRows()
        If MsgBox("Do you want to Update PAN as per the Name from Deductee Master for the All Records for Selected Criterion", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim sSQL, sID As String
            Dim i As Integer
            sID = ""
            If totalVisibleRows Is Nothing Then
                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If lblReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                            If sID = "" Then
                                sID = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                sID = sID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                        End If
                    Else
                        If sID = "" Then
                            sID = sprTransDetails_Sheet1.Cells(i, 0).Text
                        Else
                            sID = sID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If
                    End If

                Next
            Else
                For i = 0 To totalVisibleRows.Length - 1
                    If lblReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 1).Text = "Add" Then
                            If sID = "" Then
                                sID = sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 0).Text
                            Else
                                sID = sID & ", " & sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 0).Text
                            End If
                        End If
                    Else
                        If sID = "" Then
                            sID = sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 0).Text
                        Else
                            sID = sID & ", " & sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 0).Text
                        End If
                    End If


                Next
            End If
            If sID <> "" Then
                If sID <> "" Then
                    Dim sTable As String = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text
                    Dim sTable1 As String = "TDS_DeducteeDetails"
                    ' This is the same join update as the selected-records handler, applied to the
                    ' wider ID list.
                    sSQL = "Update " & sTable & " Set [" & sTable & "].PAN =[" & sTable1 & "].PAN From " & _
                    "[" & sTable1 & "] Where [" & sTable & "].EmployeeName = [" & sTable1 & "].DeducteeName " & _
                    "  and [" & sTable & "].AssesseeNo = [" & sTable1 & "].AssesseeNo " & _
                      "  And [" & sTable1 & "].FormNo ='24Q'  " & _
                        " And [" & sTable & "].AssesseeNo =" & SqlNumber(Me.lblAssesseeNo.Text) & _
                        " And [" & sTable & "].ID IN(" & SqlIdList(sID) & ")"
                    RunSql(sSQL)
                End If
            End If
            LoadAllTransaction()
            MsgBox("PAN Updated for the selected records from Deductee Master")
        End If
PROC_EXIT:
        Exit Sub
PROC_ERR:
        ' The error is passed to ClsError for logging and reporting, and Resume PROC_EXIT then
        ' leaves the handler.
        ClsError.LogError("Error at frmSalaryTDSComputation : UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem_Click ")
        ClsError.ReportErrors()
        Resume PROC_EXIT
    End Sub

    Private Sub chkDeducteeListWithHiddenDeductee_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeducteeListWithHiddenDeductee.CheckedChanged
        ' Reloads the deductee master each time the checkbox changes, so the master list follows
        ' the checkbox state.
        LoadDeducteeMaster()
    End Sub

    Private Sub UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Click


        On Error GoTo PROC_ERR

        Dim f As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim totalVisibleRows() As Integer = f.GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Update PAN Verification Flag for all records in selected criterion for which PAN Verification Flag is N.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim sSQL, sID As String
            Dim tbltmp As DataTable
            Dim i As Integer
            sID = ""
            If totalVisibleRows Is Nothing Then
                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    ' A row qualifies when column 5 is not "Y" and column 4 is neither blank nor
                    ' one of the codes PANINVALID, PANAPPLIED or PANNOTAVBL. For example, a row
                    ' with column 4 "PANINVALID" is skipped even when its flag is "N".
                    If sprTransDetails_Sheet1.Cells(i, 5).Text <> "Y" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "" Then
                        If sID = "" Then
                            sID = sprTransDetails_Sheet1.Cells(i, 0).Text
                        Else
                            sID = sID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If
                    End If
                Next
            Else
                For i = 0 To totalVisibleRows.Length - 1
                    If sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 5).Text <> "Y" And sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 4).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 4).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 4).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 4).Text <> "" Then
                        If sID = "" Then
                            sID = sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 0).Text
                        Else
                            sID = sID & ", " & sprTransDetails_Sheet1.Cells(totalVisibleRows(i), 0).Text
                        End If
                    End If
                Next
            End If

            If sID <> "" Then
                If sID <> "" Then
                    ' The deductee master is reloaded before dtPAN is searched in the loop below.
                    LoadDeducteeMaster()
                    Dim sTable As String = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text
                    ' Only Id, PAN and PANFlag are fetched. The same select text is passed to
                    ' UpdateDataSet afterwards together with the edited table.
                    sSQL = "Select Id,PAN,PANFlag From " & sTable & " Where ID In(" & SqlIdList(sID) & ")"
                    tbltmp = GetTable(sSQL)
                    For i = 0 To tbltmp.Rows.Count - 1

                        Dim drtmp As DataRow = tbltmp.Rows(i)
                        ' Apostrophes in the PAN are doubled so the value can sit inside the
                        ' DataTable filter expression. Rows whose PAN has no match in dtPAN keep
                        ' their existing flag.
                        If dtPAN.Select("PAN='" & drtmp("PAN").ToString.Replace("'", "''") & "'").Length > 0 Then
                            ' The first matching master row decides the flag. Val gives 1 for "1",
                            ' so the flag becomes "Y". Val gives 0 for "0" or an empty value, so
                            ' the flag becomes "N".
                            drtmp("PANFLAG") = IIf(Val(dtPAN.Select("PAN='" & drtmp("PAN").ToString.Replace("'", "''") & "'")(0)("PANVerified").ToString) = 1, "Y", "N")
                        End If
                    Next
                    ' The edited rows are written back in one call instead of one statement per
                    ' row.
                    UpdateDataSet(sSQL, tbltmp)
                End If
            End If
            ' The reload and the success message run even when no row met the filter conditions.
            LoadAllTransaction()
            MsgBox("PAN Verification Flag Updated Successfully.")
        End If
PROC_EXIT:
        Exit Sub
PROC_ERR:
        ClsError.LogError("Error at frmAnnualSalaryComputation : UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click ")
        ClsError.ReportErrors()
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Trims the text and converts it with CLng, then writes it back in invariant digits, so "  007
    ''' " becomes "7". Empty or non-numeric text throws, and a value beyond the Long range
    ''' overflows, so only digits ever reach the SQL text.
    ''' </summary>
    Private Shared Function SqlNumber(ByVal sValue As String) As String
        Return CLng(sValue.Trim()).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Splitting on commas leaves a leading space on each part after the first, and SqlNumber trims
    ''' it. For example, "12, 15" becomes "12, 15" again after each part is checked. An empty part,
    ''' as in "12, , 15", throws. Callers pass only a non-empty list, because an empty string would
    ''' yield one empty part and fail.
    ''' </summary>
    Private Shared Function SqlIdList(ByVal sIDs As String) As String
        Dim parts() As String = sIDs.Split(","c)
        For j As Integer = 0 To parts.Length - 1
            parts(j) = SqlNumber(parts(j))
        Next
        Return String.Join(", ", parts)
    End Function

End Class
