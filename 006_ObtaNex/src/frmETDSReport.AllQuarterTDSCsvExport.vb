' Builds a single CSV of a year's non-salary TDS rows for one assessee, covering all four
' quarters. For each quarter, a status grid cell decides whether its Original or its Revised rows
' are read from the per-year transaction table. The four result tables are filled first. Only then
' is the user asked for a folder, and the file is written: one header row, then a titled section
' per quarter. CsvField turns each value into a CSV cell. The whole export runs only on the
' non-MySQL path.
Option Strict Off
Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports MySql.Data.MySqlClient
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO.Compression


Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Q1 to Q4 land in RS, RS1, RS2 and RS3 in that order, and each table is written as its own
    ''' section of one file.
    ''' </summary>
    Private Sub btnAllQuarterTDS_Click(sender As Object, e As EventArgs) Handles btnAllQuarterTDS.Click
        Dim strTableName As String
        Dim SQL As String
        Dim RS As DataTable
        Dim RS1 As DataTable
        Dim RS2 As DataTable
        Dim RS3 As DataTable
        Dim kk2 As Long
        Dim kk1 As Long
        Dim rowFile As String
        Dim sqlFld As String

        Dim strFY As String
        Dim dtcol As DataColumn


        Dim fullfolderPath As String
        Dim strCurFile As String
        Dim objWriter As System.IO.StreamWriter

        ' The 26Q return keeps its rows in one table per year (the year as it stands, so the name
        ' is quoted), the quarter in its Quarter column.
        strFY = frmAssesseeIndex.cboFY.Text
        ' All four quarter queries share this column list, so the header row fits every quarter.
        ' The year table's columns are read under these names, which head the file.
        sqlFld = "TagedChallanID As ChallanRowNo,DeducteeCode As DudecteeCode,PAN As DudecteePAN,DeducteeName As DudecteeName,TDSSection As SectionCode,PaymentDate As DateOfCredit,AmountPaid As AmountOfPayment,LastTotalTDSDeducted As LastTotalTaxDeducted,TotalTDS As TotalTaxDeducted,LastTotalTDSDeposited As LastTotalTaxDeposited,TotalTDS As TotalTaxDeposited,DeductionDate As DateOfTDS,Rate As RateOfTDS,AmtSec194NF20L,AmtSec194NF1Crore,AmtSec194N,ReasonForDeduction As ReasonForNonDed,CertNo As NumberOfCertificate"


        ' When blnIsMySql is True, none of the branch below runs, so the click reads nothing,
        ' writes no file and shows no message.
        If blnIsMySql = False Then

            ' Starting with empty tables keeps Rows.Count at zero for any quarter that is never
            ' queried, so the header and section checks below can test every table without meeting
            ' Nothing.
            RS = New DataTable
            RS1 = New DataTable
            RS2 = New DataTable
            RS3 = New DataTable


            strTableName = "TDS_NonSalaryTDSTransaction_" & strFY
            If CheckTableExist(strTableName) = True Then

                ' Grid columns 2 to 5 stand for Q1 to Q4, row 2 marks Original and row 3 marks
                ' Revised. Because of the ElseIf, Original wins when both are set, and neither set
                ' leaves the quarter empty.
                If sprStatus_Sheet1.Cells(2, 2).Value = True Then

                    ' Val turns the assessee label into a number. A label that is not numeric
                    ' gives 0 and so selects AssesseeNo=0.
                    SQL = "select " & sqlFld & " from [" & strTableName & "] " & " where AssesseeNo=" & Val(Me.lblAssesseeNo.Text) & " and Quarter='Q1' and ReturnType='Original' order by DudecteeName"
                    RS = GetTable(SQL)

                ElseIf sprStatus_Sheet1.Cells(3, 2).Value = True Then


                    SQL = "select " & sqlFld & " from [" & strTableName & "] " & " where AssesseeNo=" & Val(Me.lblAssesseeNo.Text) & " and Quarter='Q1' and ReturnType='Revised' order by DudecteeName"
                    RS = GetTable(SQL)
                End If

            End If

            ' The table name and existence check are repeated for each quarter, and give the same
            ' result each time because the year does not change.
            strTableName = "TDS_NonSalaryTDSTransaction_" & strFY
            If CheckTableExist(strTableName) = True Then
                If sprStatus_Sheet1.Cells(2, 3).Value = True Then
                    SQL = "select " & sqlFld & " from [" & strTableName & "] " & " where AssesseeNo=" & Val(Me.lblAssesseeNo.Text) & " and Quarter='Q2' and ReturnType='Original' order by DudecteeName"
                    RS1 = GetTable(SQL)

                ElseIf sprStatus_Sheet1.Cells(3, 3).Value = True Then
                    SQL = "select " & sqlFld & " from [" & strTableName & "] " & " where AssesseeNo=" & Val(Me.lblAssesseeNo.Text) & " and Quarter='Q2' and ReturnType='Revised' order by DudecteeName"
                    RS1 = GetTable(SQL)

                End If
            End If

            strTableName = "TDS_NonSalaryTDSTransaction_" & strFY
            If CheckTableExist(strTableName) = True Then
                If sprStatus_Sheet1.Cells(2, 4).Value = True Then
                    SQL = "select " & sqlFld & " from [" & strTableName & "] " & " where AssesseeNo=" & Val(Me.lblAssesseeNo.Text) & " and Quarter='Q3' and ReturnType='Original' order by DudecteeName"
                    RS2 = GetTable(SQL)

                ElseIf sprStatus_Sheet1.Cells(3, 4).Value = True Then
                    SQL = "select " & sqlFld & " from [" & strTableName & "] " & " where AssesseeNo=" & Val(Me.lblAssesseeNo.Text) & " and Quarter='Q3' and ReturnType='Revised' order by DudecteeName"
                    RS2 = GetTable(SQL)

                End If
            End If

            strTableName = "TDS_NonSalaryTDSTransaction_" & strFY
            If CheckTableExist(strTableName) = True Then
                If sprStatus_Sheet1.Cells(2, 5).Value = True Then
                    SQL = "select " & sqlFld & " from [" & strTableName & "] " & " where AssesseeNo=" & Val(Me.lblAssesseeNo.Text) & " and Quarter='Q4' and ReturnType='Original' order by DudecteeName"
                    RS3 = GetTable(SQL)

                ElseIf sprStatus_Sheet1.Cells(3, 5).Value = True Then
                    SQL = "select " & sqlFld & " from [" & strTableName & "] " & " where AssesseeNo=" & Val(Me.lblAssesseeNo.Text) & " and Quarter='Q4' and ReturnType='Revised' order by DudecteeName"
                    RS3 = GetTable(SQL)

                End If
            End If

            ' The folder is asked for only after all four queries have run, so cancelling throws
            ' their results away and writes no file.
            fullfolderPath = ""

            Dim folder As New FolderBrowserDialog
            If folder.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                fullfolderPath = folder.SelectedPath
            End If
            folder.Dispose()

            kk1 = 10000
            ' The file name is fixed, so a second export into the same folder replaces the first.
            strCurFile = fullfolderPath & "\" & "TDS_26Q_All_Quarters.csv"
            If File.Exists(strCurFile) = True Then
                File.Delete(strCurFile)
            End If
            ' A StreamWriter built from a path writes UTF-8 without a byte-order mark.
            objWriter = New System.IO.StreamWriter(strCurFile)


            ' The header takes its names from the first non-empty quarter, tested in the order Q1,
            ' Q2, Q4, Q3. Every query selects sqlFld, so whichever table is used gives the same
            ' names. rowFile starts as Nothing, which VB treats as equal to "", so the first name
            ' gets no leading comma, giving "ChallanRowNo,DudecteeCode,...".
            If RS.Rows.Count > 0 Then
                For Each dtcol In RS.Columns

                    If rowFile = "" Then
                        rowFile = dtcol.ColumnName
                    Else
                        rowFile = rowFile & "," & dtcol.ColumnName
                    End If
                Next

            ElseIf RS1.Rows.Count > 0 Then

                For Each dtcol In RS1.Columns

                    If rowFile = "" Then
                        rowFile = dtcol.ColumnName
                    Else
                        rowFile = rowFile & "," & dtcol.ColumnName
                    End If
                Next

            ElseIf RS3.Rows.Count > 0 Then

                For Each dtcol In RS3.Columns

                    If rowFile = "" Then
                        rowFile = dtcol.ColumnName
                    Else
                        rowFile = rowFile & "," & dtcol.ColumnName
                    End If
                Next
            ElseIf RS2.Rows.Count > 0 Then

                For Each dtcol In RS2.Columns

                    If rowFile = "" Then
                        rowFile = dtcol.ColumnName
                    Else
                        rowFile = rowFile & "," & dtcol.ColumnName
                    End If
                Next
            End If

            ' If all four quarters are empty, rowFile is still Nothing here, so the header line
            ' comes out blank.
            objWriter.WriteLine(rowFile)
            ' The Quarter 1 title is written every time, even when Q1 has no rows. The titles for
            ' the other quarters appear only with their data.
            objWriter.WriteLine("F.Y." & frmAssesseeIndex.cboFY.Text & "  Quarter 1 Details")


            ' For Quarter1
            If RS.Rows.Count > 0 Then
                ' Each row is rebuilt from "" and its cells are joined in column order, so every
                ' data line has as many cells as the header.
                For kk1 = 0 To RS.Rows.Count - 1

                    rowFile = ""
                    For kk2 = 0 To RS.Columns.Count - 1
                        If kk2 = 0 Then
                            ' Values are joined with commas, a value holding a comma or quote
                            ' in quotes. A null field becomes an empty cell.
                            rowFile = CsvField(RS.Rows(kk1).ItemArray(kk2))
                        Else
                            rowFile = rowFile & "," & CsvField(RS.Rows(kk1).ItemArray(kk2))
                        End If
                    Next
                    objWriter.WriteLine(rowFile)
                Next
            End If

            ' For Quarter 2
            If RS1.Rows.Count > 0 Then
                ' Only the Quarter 2 section is framed by blank lines. The Quarter 3 and Quarter 4
                ' titles follow straight after the last row of the section before.
                objWriter.WriteLine("")
                objWriter.WriteLine("Quarter 2 Details")
                objWriter.WriteLine("")
                For kk1 = 0 To RS1.Rows.Count - 1

                    rowFile = ""
                    For kk2 = 0 To RS1.Columns.Count - 1
                        If kk2 = 0 Then
                            rowFile = CsvField(RS1.Rows(kk1).ItemArray(kk2))
                        Else
                            rowFile = rowFile & "," & CsvField(RS1.Rows(kk1).ItemArray(kk2))
                        End If
                    Next
                    objWriter.WriteLine(rowFile)
                Next
            End If

            ' For Quarter 3
            If RS2.Rows.Count > 0 Then
                ' When Q2 is empty, this title follows the Quarter 1 rows directly.
                objWriter.WriteLine("Quarter 3 Details")
                For kk1 = 0 To RS2.Rows.Count - 1

                    rowFile = ""
                    For kk2 = 0 To RS2.Columns.Count - 1
                        If kk2 = 0 Then
                            rowFile = CsvField(RS2.Rows(kk1).ItemArray(kk2))
                        Else
                            rowFile = rowFile & "," & CsvField(RS2.Rows(kk1).ItemArray(kk2))
                        End If
                    Next
                    objWriter.WriteLine(rowFile)
                Next
            End If


            ' For Quarter 4
            If RS3.Rows.Count > 0 Then
                objWriter.WriteLine("Quarter 4 Details")
                For kk1 = 0 To RS3.Rows.Count - 1

                    rowFile = ""
                    For kk2 = 0 To RS3.Columns.Count - 1
                        If kk2 = 0 Then
                            rowFile = CsvField(RS3.Rows(kk1).ItemArray(kk2))
                        Else
                            rowFile = rowFile & "," & CsvField(RS3.Rows(kk1).ItemArray(kk2))
                        End If
                    Next
                    objWriter.WriteLine(rowFile)
                Next
            End If

            ' Close flushes the buffered lines and releases the file, and the success message is
            ' shown only after that.
            objWriter.Close()
            ShowMessage("Data Exported Successfully in " & fullfolderPath.ToString)

        End If


    End Sub

    ''' <summary>
    ''' The value's ToString text becomes a CSV cell. A DBNull gives "", and a number such as 12.5
    ''' gives its plain text 12.5.
    ''' </summary>
    Private Function CsvField(value As Object) As String
        Dim s As String = value.ToString()
        ' A value is quoted if it holds a carriage return or line feed, so a multi-line value
        ' stays one record. Any quotes inside are doubled: A, B "C" becomes "A, B ""C""".
        If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & s.Replace("""", """""") & """"
        End If
        Return s
    End Function

End Class
