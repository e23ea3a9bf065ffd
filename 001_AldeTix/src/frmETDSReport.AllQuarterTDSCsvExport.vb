' Exports the current assessee's non-salary TDS transactions for every quarter of the year chosen
' in frmAssesseeIndex into one CSV file, TDS_26Q_All_Quarters.csv, in a folder the user picks. The
' click handler reads one DataTable per quarter from the year table, choosing Original or Revised
' rows by the ticks in the status grid. It then writes a single header row followed by the
' quarters' rows in order Q1 to Q4, passing each cell through CsvField. The whole export runs only
' when blnIsMySql is False.
Imports AldeTix.GalreRen_TDS
Imports AldeTix.Connect

Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each quarter's table starts empty, so a quarter with no tick or no year table keeps zero
    ''' rows and adds nothing to the file but its label, if it has one.
    ''' </summary>
    Private Sub btnAllQuarterTDS_Click(sender As Object, e As EventArgs) Handles btnAllQuarterTDS.Click
        Dim strSQLQ1, strSQLQ2, strSQLQ3, strSQLQ4, strTableName, StrColumn26Q, strFY As String
        Dim dtReportQ1, dtReportQ2, dtReportQ3, dtReportQ4 As DataTable
        Dim Folderpath As String
        Dim Filepath As String
        Dim StrDisplay As String
        Dim filedg As FolderBrowserDialog
        Dim wr As IO.StreamWriter

        ' Each hyphen in the year text becomes an underscore so it can form part of a table name
        ' such as TDSForm140_NonSalaryTDSTransaction_<year>.
        strFY = frmAssesseeIndex.cboFY.Text.Replace("-", "_")

        ' When blnIsMySql is True the whole body is skipped, so no query runs, no dialog opens and
        ' no message shows.
        If blnIsMySql = False Then

            ' Every quarter's query selects this same list from the year table, under the same
            ' column names in the same order (the values the return form does not keep are empty).
            StrColumn26Q = "TagedChallanID as ChallanRowNo,DeducteeCode as DudecteeCode,PAN as DudecteePAN,DeducteeName as DudecteeName,TDSSection as SectionCode,PaymentDate as DateOfCredit,AmountPaid as AmountOfPayment,NULL as LastTotalTaxDeducted," &
                    "TotalTDS as TotalTaxDeducted,NULL as LastTotalTaxDeposited,TotalTDS as TotalTaxDeposited,DeductionDate as DateOfTDS,Rate as RateOfTDS,AmtSec194NF20L,NULL as AmtSec194NF1Crore,AmtSec194N,ReasonForDeduction as ReasonForNonDed,CertNo as NumberOfCertificate"
            ' Starting each quarter as an empty table (zero rows, zero columns) lets the
            ' Rows.Count checks below work even when that quarter's query never runs.
            dtReportQ1 = New DataTable
            dtReportQ2 = New DataTable
            dtReportQ3 = New DataTable
            dtReportQ4 = New DataTable

            strTableName = "TDSForm140_NonSalaryTDSTransaction_" & strFY
            ' Row 2 of the status grid marks Original and row 3 marks Revised; column 2 belongs to
            ' Q1 and columns 3 to 5 to Q2 through Q4. Because Original is tested first, a quarter
            ' ticked for both exports only its Original rows.
            If (CheckTableExist(strTableName)) Then

                If sprStatus_Sheet1.Cells(2, 2).Value = True Then
                    ' Val keeps only the leading number of the label text, so "12" gives 12 and
                    ' text with no leading digits gives 0. The ORDER BY uses the alias
                    ' DudecteeName from StrColumn26Q, so renaming that alias means changing every
                    ' ORDER BY too.
                    strSQLQ1 = "select " & StrColumn26Q & " from [" & strTableName & "]  where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and Quarter='Q1' and ReturnType=" & "'Original'" & " order by DudecteeName"
                    dtReportQ1 = Connect.GetTable(strSQLQ1) 'Original

                ElseIf sprStatus_Sheet1.Cells(3, 2).Value = True Then
                    strSQLQ1 = "select " & StrColumn26Q & " from [" & strTableName & "]  where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and Quarter='Q1' and ReturnType=" & "'Revised'" & " order by DudecteeName"
                    dtReportQ1 = Connect.GetTable(strSQLQ1)    'Revised
                End If
            End If

            strTableName = "TDSForm140_NonSalaryTDSTransaction_" & strFY
            If (CheckTableExist(strTableName)) Then

                If sprStatus_Sheet1.Cells(2, 3).Value = True Then
                    strSQLQ2 = "select " & StrColumn26Q & " from [" & strTableName & "]  where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and Quarter='Q2' and ReturnType=" & "'Original'" & " order by DudecteeName"
                    dtReportQ2 = Connect.GetTable(strSQLQ2) 'Original

                ElseIf sprStatus_Sheet1.Cells(3, 3).Value = True Then
                    strSQLQ2 = "select " & StrColumn26Q & " from [" & strTableName & "]  where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and Quarter='Q2' and ReturnType=" & "'Revised'" & " order by DudecteeName"
                    dtReportQ2 = Connect.GetTable(strSQLQ2) 'Revised
                End If
            End If

            strTableName = "TDSForm140_NonSalaryTDSTransaction_" & strFY
            If (CheckTableExist(strTableName)) Then
                If sprStatus_Sheet1.Cells(2, 4).Value = True Then
                    strSQLQ3 = "select " & StrColumn26Q & " from [" & strTableName & "]  where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and Quarter='Q3' and ReturnType=" & "'Original'" & " order by DudecteeName"
                    dtReportQ3 = Connect.GetTable(strSQLQ3) 'Original

                ElseIf sprStatus_Sheet1.Cells(3, 4).Value = True Then
                    strSQLQ3 = "select " & StrColumn26Q & " from [" & strTableName & "]  where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and Quarter='Q3' and ReturnType=" & "'Revised'" & " order by DudecteeName"
                    dtReportQ3 = Connect.GetTable(strSQLQ3) 'Revised
                End If
            End If

            strTableName = "TDSForm140_NonSalaryTDSTransaction_" & strFY
            If (CheckTableExist(strTableName)) Then
                If sprStatus_Sheet1.Cells(2, 5).Value = True Then
                    strSQLQ4 = "select " & StrColumn26Q & " from [" & strTableName & "]  where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and Quarter='Q4' and ReturnType=" & "'Original'" & " order by DudecteeName"
                    dtReportQ4 = Connect.GetTable(strSQLQ4) 'Original

                ElseIf sprStatus_Sheet1.Cells(3, 5).Value = True Then
                    strSQLQ4 = "select " & StrColumn26Q & " from [" & strTableName & "]  where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and Quarter='Q4' and ReturnType=" & "'Revised'" & " order by DudecteeName"
                    dtReportQ4 = Connect.GetTable(strSQLQ4) 'Revised
                End If
            End If

            Folderpath = ""
            filedg = New FolderBrowserDialog

            ' Cancelling returns before any file is touched, so an existing export in any folder
            ' stays as it was.
            If filedg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then   '-- If user cancels filedg then folder path is 'blank'
                Return
            Else
                Folderpath = filedg.SelectedPath
                filedg.Dispose()
            End If

            Dim writeLength As Long = 10000
            ' The file name is fixed, so each export to the same folder replaces the previous one:
            ' an existing file is deleted before the writer creates a new one.
            Filepath = Folderpath + "\" + "TDS_26Q_All_Quarters.csv"

            If (IO.File.Exists(Filepath)) Then
                IO.File.Delete(Filepath)
            End If

            wr = New IO.StreamWriter(Filepath)

            ' The header comes from the first quarter with rows, tried in order Q1, Q2, Q4, Q3;
            ' since every query uses StrColumn26Q, the names are the same whichever is picked.
            ' StrDisplay starts as Nothing, and in Visual Basic Nothing = "" is True, so the first
            ' name is taken without a leading comma. If no quarter has rows, StrDisplay stays
            ' Nothing and an empty line is written.
            If (dtReportQ1.Rows.Count > 0) Then
                For Each col As DataColumn In dtReportQ1.Columns
                    'Header

                    If StrDisplay = "" Then
                        StrDisplay = col.ColumnName
                    Else
                        StrDisplay = StrDisplay + "," + col.ColumnName
                    End If
                Next

            ElseIf (dtReportQ2.Rows.Count > 0) Then
                For Each col As DataColumn In dtReportQ2.Columns
                    'Header

                    If StrDisplay = "" Then
                        StrDisplay = col.ColumnName
                    Else
                        StrDisplay = StrDisplay + "," + col.ColumnName
                    End If
                Next
            ElseIf (dtReportQ4.Rows.Count > 0) Then
                For Each col As DataColumn In dtReportQ4.Columns
                    'Header

                    If StrDisplay = "" Then
                        StrDisplay = col.ColumnName
                    Else
                        StrDisplay = StrDisplay + "," + col.ColumnName
                    End If
                Next
            ElseIf (dtReportQ3.Rows.Count > 0) Then
                For Each col As DataColumn In dtReportQ3.Columns
                    'Header

                    If StrDisplay = "" Then
                        StrDisplay = col.ColumnName
                    Else
                        StrDisplay = StrDisplay + "," + col.ColumnName
                    End If
                Next
            End If
            wr.WriteLine(StrDisplay)
            ' The year label uses the combo text as shown, with hyphens, unlike strFY; it is
            ' written whether or not Q1 has rows.
            wr.WriteLine("F.Y." + frmAssesseeIndex.cboFY.Text + "  Quarter 1 Details")

            If (dtReportQ1.Rows.Count > 0) Then
                ' Each row becomes one line: cells pass through CsvField and are joined by commas,
                ' with j = 0 starting the line so no leading comma appears.
                For i As Long = 0 To dtReportQ1.Rows.Count - 1
                    StrDisplay = ""
                    For j As Long = 0 To dtReportQ1.Columns.Count - 1
                        If j = 0 Then
                            StrDisplay = CsvField(dtReportQ1.Rows(i).ItemArray(j))
                        Else
                            StrDisplay = StrDisplay + "," + CsvField(dtReportQ1.Rows(i).ItemArray(j))
                        End If
                    Next
                    wr.WriteLine(StrDisplay)
                Next
            End If

            If (dtReportQ2.Rows.Count > 0) Then
                ' Only the Q2 section is framed by blank lines; the Q3 and Q4 sections get just
                ' their label line before their rows.
                wr.WriteLine("")
                wr.WriteLine("Quarter 2 Details")
                wr.WriteLine("")
                For k As Long = 0 To dtReportQ2.Rows.Count - 1
                    StrDisplay = ""
                    For m As Long = 0 To dtReportQ2.Columns.Count - 1
                        If m = 0 Then
                            StrDisplay = CsvField(dtReportQ2.Rows(k).ItemArray(m))
                        Else
                            StrDisplay = StrDisplay + "," + CsvField(dtReportQ2.Rows(k).ItemArray(m))
                        End If
                    Next
                    wr.WriteLine(StrDisplay)
                Next
            End If

            If (dtReportQ3.Rows.Count > 0) Then
                wr.WriteLine("Quarter 3 Details")
                For k As Long = 0 To dtReportQ3.Rows.Count - 1
                    StrDisplay = ""
                    For m As Long = 0 To dtReportQ3.Columns.Count - 1
                        If m = 0 Then
                            StrDisplay = CsvField(dtReportQ3.Rows(k).ItemArray(m))
                        Else
                            StrDisplay = StrDisplay + "," + CsvField(dtReportQ3.Rows(k).ItemArray(m))
                        End If
                    Next
                    wr.WriteLine(StrDisplay)
                Next
            End If

            If (dtReportQ4.Rows.Count > 0) Then
                wr.WriteLine("Quarter 4 Details")
                For k As Long = 0 To dtReportQ4.Rows.Count - 1
                    StrDisplay = ""
                    For m As Long = 0 To dtReportQ4.Columns.Count - 1
                        If m = 0 Then
                            StrDisplay = CsvField(dtReportQ4.Rows(k).ItemArray(m))
                        Else
                            StrDisplay = StrDisplay + "," + CsvField(dtReportQ4.Rows(k).ItemArray(m))
                        End If
                    Next
                    wr.WriteLine(StrDisplay)
                Next
            End If

            ' Closing flushes the buffered text to disk, and the message follows so it appears
            ' only after the file is complete.
            wr.Close()
            ShowMessage("Data Exported Successfully in " & Folderpath.ToString)

        End If
    End Sub

    ''' <summary>
    ''' Quotes a cell only when it holds a comma, a double quote, a carriage return or a line feed,
    ''' doubling each inner quote so a CSV reader keeps the cell whole: the text A, "B" becomes "A,
    ''' ""B""". Other text is returned unchanged.
    ''' </summary>
    Private Function CsvField(value As Object) As String
        ' A NULL column arrives as DBNull, whose ToString gives an empty string, so those columns
        ' come out as empty cells.
        Dim s As String = value.ToString()
        If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & s.Replace("""", """""") & """"
        End If
        Return s
    End Function

End Class
