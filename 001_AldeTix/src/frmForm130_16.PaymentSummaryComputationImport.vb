' Rebuilds one employee certificate's per-quarter payment summary rows from the salary TDS
' transactions of the selected financial year. ImportPaymentSummaryComputation first saves a copy
' of the certificate's existing summary rows and deletes them. It then reloads the now-empty set
' to get a DataTable with the right columns. For each quarter from Q1 to Q4 it sums AmountPaid and
' TotalTDS from that year's transaction table, taking the return type from the quarter's combo box
' and matching the employee by PAN or, for placeholder PANs, by name. It appends one row per
' quarter, saves them with UpdateDataSet, passes back four-quarter totals through its ByRef
' arguments, and restores the saved copy if saving or a later step fails.
Imports AldeTix.TaxPro_TDS
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Public Class frmForm130_16
    ''' <summary>
    ''' strCertNo is the key of the summary rows being replaced. The two ByRef totals are assigned
    ''' only after all quarter lookups are done, so an error before that point leaves them at
    ''' whatever the caller passed in.
    ''' </summary>
    Private Sub ImportPaymentSummaryComputation(ByVal strPAN As String, ByVal strEmployeeName As String, ByVal strCertNo As String, ByRef dblTotalTDSDeducted As Double, ByRef dblTotalTDSDeposited As Double)
        ' Any runtime error jumps to L1, which reports it and restores the deleted rows, so every
        ' step below relies on this handler rather than on a Try block.
        On Error GoTo L1
        ' One flag serves all four quarters; it is set again from cboQ1 to cboQ4 just before each
        ' quarter's query is built.
        Dim blnRev1 As Boolean = False
        Dim strTableName As String = ""
        Dim strSQL As String = ""


        ' The same variable holds each of the four quarter rows in turn; every quarter gets a new
        ' row from NewRow before it is filled.
        Dim rowCertNoQ1 As DataRow 'Row Variables for table TDS_TRACES_Form16_Payment_Summary

        'Delete Data From Table TDS_TRACES_Form16_Payment_Summary
        strSQL = "Delete From TDS_TRACES_Form16_Payment_Summary " & _
               "Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "' And FormType='16New-Corporate' And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"
        ' Swapping the leading words of the delete turns it into a Select with the same filter, so
        ' dtOld captures exactly the rows about to be removed; RestoreRows puts this copy back if
        ' the import fails.
        Dim dtOld As DataTable = GetTable(Replace(strSQL, "Delete From", "Select * From"))
        ' blnDeleted gates both restore paths. Because a local is procedure-scoped and starts
        ' False, an error before this line means nothing is restored.
        Dim blnDeleted As Boolean = RunSql(strSQL)


        'Retrieve Data From Table TDS_TRACES_Form16_Payment_Summary
        Dim strSQLPaymentSummary As String = "Select * From TDS_TRACES_Form16_Payment_Summary " & _
             "Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "' And FormType='16New-Corporate' And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"
        ' This runs after the delete, so with the same filter it normally returns no rows. It
        ' supplies an empty table with the summary table's columns, and the same query string is
        ' reused for UpdateDataSet and RestoreRows.
        Dim dtPaymentSummary As DataTable = GetTable(strSQLPaymentSummary)


        'Retrieve Amount Paid and Tax Deposited and Tax Deducted for Employee Name of From 24Q Data for Form 16 for Q1
        If cboQ1.Text = "Revised" Then
            blnRev1 = True
        Else
            blnRev1 = False
        End If


        ' Transaction tables are kept per financial year: hyphens in the year text become
        ' underscores, so a year shown as A-B maps to table TDSForm138_SalaryTDSTransaction_A_B.
        strTableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")

        ' Every quarter has its own three amounts, starting at zero; zero is what remains when the
        ' year's table is missing or nothing matches.
        Dim dblTaxDedQ1, dblAmtPaidQ1, dblTaxDepQ1 As Double
        dblTaxDedQ1 = 0
        dblTaxDepQ1 = 0
        dblAmtPaidQ1 = 0


        Dim dblTaxDedQ2, dblAmtPaidQ2, dblTaxDepQ2 As Double
        dblTaxDedQ2 = 0
        dblTaxDepQ2 = 0
        dblAmtPaidQ2 = 0

        Dim dblTaxDedQ3, dblAmtPaidQ3, dblTaxDepQ3 As Double
        dblTaxDedQ3 = 0
        dblTaxDepQ3 = 0
        dblAmtPaidQ3 = 0

        Dim dblTaxDedQ4, dblAmtPaidQ4, dblTaxDepQ4 As Double
        dblTaxDedQ4 = 0
        dblTaxDepQ4 = 0
        dblAmtPaidQ4 = 0

        ' If the year's table does not exist, all quarter amounts stay zero, yet four rows of
        ' zeros are still written further down.
        If CheckTableExist(strTableName) = True Then
            ' A placeholder or blank PAN cannot identify the employee, so these cases match on
            ' EmployeeName instead of PAN. The argument is trimmed and upper-cased only for this
            ' test; the SQL trims the stored column but compares the argument exactly as passed.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    ' Both TotalTaxDeducted and TotalTaxDeposited are Sum(TotalTDS), so each
                    ' quarter's deducted and deposited figures always come out equal. Rows whose
                    ' UpdationMode is Delete are left out, and a NULL UpdationMode counts as not
                    ' deleted.
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                            "From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & _
                            " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    ' The MySQL text differs from the SQL Server one only in using IFnull in place
                    ' of Isnull.
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                            "From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And IFnull(UpdationMode,'') <> 'Delete'" & _
                            " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If
            Else
                If blnIsMySql = False Then
                    ' In the SQL Server text the table name is wrapped in square brackets, which
                    ' are SQL Server identifier delimiters; the MySQL text uses the bare name.
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                           "From [" & strTableName & "]  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & _
                           " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                           "From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And IFnull(UpdationMode,'') <> 'Delete'" & _
                           " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If

            End If
            Dim drSalaryTDS27Q1 As SqlDataReader
            If blnIsMySql = False Then
                ' The SQL Server path reads through GetReader and the MySQL path through
                ' GetReaderMysql; each quarter repeats this split on blnIsMySql.
                drSalaryTDS27Q1 = GetReader(strSQL)

                ' An aggregate without GROUP BY returns one row. When no transactions match, each
                ' Sum is NULL, and the IsDBNull test turns that into 0.
                If drSalaryTDS27Q1.Read Then
                    ' Math.Round on a Double rounds halves to the even whole number, so 1234.5
                    ' becomes 1234 and 1235.5 becomes 1236. Stored quarter amounts and totals are
                    ' therefore whole numbers.
                    dblAmtPaidQ1 = Math.Round(Val(IIf(IsDBNull(drSalaryTDS27Q1("AmtPaid")), 0, drSalaryTDS27Q1("AmtPaid"))))
                    dblTaxDedQ1 = Math.Round(Val(IIf(IsDBNull(drSalaryTDS27Q1("TotalTaxDeducted")), 0, drSalaryTDS27Q1("TotalTaxDeducted"))))
                    dblTaxDepQ1 = Math.Round(Val(IIf(IsDBNull(drSalaryTDS27Q1("TotalTaxDeposited")), 0, drSalaryTDS27Q1("TotalTaxDeposited"))))
                End If
                ' The reader is closed before the next quarter's query opens another.
                drSalaryTDS27Q1.Close()
            Else
                Dim drSalaryTDS27Q1Mysql As MySqlDataReader
                drSalaryTDS27Q1Mysql = GetReaderMysql(strSQL)

                If drSalaryTDS27Q1Mysql.Read Then
                    ' The MySQL reader gets the same NULL-to-zero and rounding handling as the SQL
                    ' Server one.
                    dblAmtPaidQ1 = Math.Round(Val(IIf(IsDBNull(drSalaryTDS27Q1Mysql("AmtPaid")), 0, drSalaryTDS27Q1Mysql("AmtPaid"))))
                    dblTaxDedQ1 = Math.Round(Val(IIf(IsDBNull(drSalaryTDS27Q1Mysql("TotalTaxDeducted")), 0, drSalaryTDS27Q1Mysql("TotalTaxDeducted"))))
                    dblTaxDepQ1 = Math.Round(Val(IIf(IsDBNull(drSalaryTDS27Q1Mysql("TotalTaxDeposited")), 0, drSalaryTDS27Q1Mysql("TotalTaxDeposited"))))
                End If
                drSalaryTDS27Q1Mysql.Close()
            End If
            'if Revised for Q2 payment 
            If cboQ2.Text = "Revised" Then
                ' blnRev1 now follows Q2's combo box, so Q2 may read Original transactions even
                ' when Q1 read Revised ones.
                blnRev1 = True
            Else
                blnRev1 = False
            End If


            ' Q2 makes the same PAN-or-name choice as Q1; here the SQL Server name query also
            ' brackets the table name, which Q1's name query does not.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                                                "From [" & strTableName & "]  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And isnull(UpdationMode,'') <> 'Delete'" & _
                                                " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                                                "From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And iFnull(UpdationMode,'') <> 'Delete'" & _
                                                " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If
            Else
                If blnIsMySql = False Then
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                           "From [" & strTableName & "]  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & _
                           " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                         "From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And IFnull(UpdationMode,'') <> 'Delete'" & _
                         " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If

            End If

            'Retrieve Amount Paid and Tax Deposited and Tax Deducted for Employee Name of From 24Q Data for Form 16 for Q2
            Dim drSalaryTDSQ2 As SqlDataReader
            If blnIsMySql = False Then

                drSalaryTDSQ2 = GetReader(strSQL)

                If drSalaryTDSQ2.Read Then
                    ' Q2 amounts go through the same NULL check and rounding as Q1.
                    dblAmtPaidQ2 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ2("AmtPaid")), 0, drSalaryTDSQ2("AmtPaid"))))
                    dblTaxDedQ2 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ2("TotalTaxDeducted")), 0, drSalaryTDSQ2("TotalTaxDeducted"))))
                    dblTaxDepQ2 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ2("TotalTaxDeposited")), 0, drSalaryTDSQ2("TotalTaxDeposited"))))
                End If
                drSalaryTDSQ2.Close()

            Else
                Dim drSalaryTDSQ2Mysql As MySqlDataReader
                drSalaryTDSQ2Mysql = GetReaderMysql(strSQL)

                If drSalaryTDSQ2Mysql.Read Then
                    dblAmtPaidQ2 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ2Mysql("AmtPaid")), 0, drSalaryTDSQ2Mysql("AmtPaid"))))
                    dblTaxDedQ2 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ2Mysql("TotalTaxDeducted")), 0, drSalaryTDSQ2Mysql("TotalTaxDeducted"))))
                    dblTaxDepQ2 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ2Mysql("TotalTaxDeposited")), 0, drSalaryTDSQ2Mysql("TotalTaxDeposited"))))
                End If
                drSalaryTDSQ2Mysql.Close()
            End If
            'if Revised for Q3 payment 
            If cboQ3.Text = "Revised" Then
                ' Q3's return type comes from cboQ3, on its own and apart from the earlier
                ' quarters.
                blnRev1 = True
            Else
                blnRev1 = False
            End If

            ' The filters match Q2 except for Quarter='Q3'.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                 "From [" & strTableName & "]  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And isnull(UpdationMode,'') <> 'Delete'" & _
                 " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                         "From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And ifnull(UpdationMode,'') <> 'Delete'" & _
                         " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If
            Else
                If blnIsMySql = False Then
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                       "From [" & strTableName & "]  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & _
                       " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                                         "From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & _
                                         " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If

            End If

            'retrieve Q3 Amount Paid, Tax Deducted and Tax Deposited
            Dim drSalaryTDSQ3 As SqlDataReader
            If blnIsMySql = False Then
                drSalaryTDSQ3 = GetReader(strSQL)

                If drSalaryTDSQ3.Read Then
                    ' Q3 amounts go through the same NULL check and rounding as Q1.
                    dblAmtPaidQ3 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ3("AmtPaid")), 0, drSalaryTDSQ3("AmtPaid"))))
                    dblTaxDedQ3 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ3("TotalTaxDeducted")), 0, drSalaryTDSQ3("TotalTaxDeducted"))))
                    dblTaxDepQ3 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ3("TotalTaxDeposited")), 0, drSalaryTDSQ3("TotalTaxDeposited"))))
                End If
                drSalaryTDSQ3.Close()
            Else
                Dim drSalaryTDSQ3Mysql As MySqlDataReader
                drSalaryTDSQ3Mysql = GetReaderMysql(strSQL)

                If drSalaryTDSQ3Mysql.Read Then
                    dblAmtPaidQ3 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ3Mysql("AmtPaid")), 0, drSalaryTDSQ3Mysql("AmtPaid"))))
                    dblTaxDedQ3 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ3Mysql("TotalTaxDeducted")), 0, drSalaryTDSQ3Mysql("TotalTaxDeducted"))))
                    dblTaxDepQ3 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ3Mysql("TotalTaxDeposited")), 0, drSalaryTDSQ3Mysql("TotalTaxDeposited"))))
                End If
                drSalaryTDSQ3Mysql.Close()

            End If
            'if Revised for Q4 payment 
            If cboQ4.Text = "Revised" Then
                ' Q4's return type comes from cboQ4.
                blnRev1 = True
            Else
                blnRev1 = False
            End If

            ' The filters match the earlier quarters except for Quarter='Q4'.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                                    "From [" & strTableName & "]  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & _
                                    " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                                    "From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & _
                                    " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If

            Else
                If blnIsMySql = False Then
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                                                   "From [" & strTableName & "]  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & _
                                                   " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited " & _
                                                      "From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'  And ReturnType = '" & IIf(blnRev1 = True, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & _
                                                      " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If

            End If
            Dim drSalaryTDSQ4 As SqlDataReader
            If blnIsMySql = False Then
                drSalaryTDSQ4 = GetReader(strSQL)

                If drSalaryTDSQ4.Read Then
                    ' Q4 amounts go through the same NULL check and rounding as Q1.
                    dblAmtPaidQ4 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ4("AmtPaid")), 0, drSalaryTDSQ4("AmtPaid"))))
                    dblTaxDedQ4 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ4("TotalTaxDeducted")), 0, drSalaryTDSQ4("TotalTaxDeducted"))))
                    dblTaxDepQ4 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ4("TotalTaxDeposited")), 0, drSalaryTDSQ4("TotalTaxDeposited"))))
                End If
                drSalaryTDSQ4.Close()

            Else

                Dim drSalaryTDSQ4Mysql As MySqlDataReader
                drSalaryTDSQ4Mysql = GetReaderMysql(strSQL)

                If drSalaryTDSQ4Mysql.Read Then
                    dblAmtPaidQ4 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ4Mysql("AmtPaid")), 0, drSalaryTDSQ4Mysql("AmtPaid"))))
                    dblTaxDedQ4 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ4Mysql("TotalTaxDeducted")), 0, drSalaryTDSQ4Mysql("TotalTaxDeducted"))))
                    dblTaxDepQ4 = Math.Round(Val(IIf(IsDBNull(drSalaryTDSQ4Mysql("TotalTaxDeposited")), 0, drSalaryTDSQ4Mysql("TotalTaxDeposited"))))
                End If
                drSalaryTDSQ4Mysql.Close()

            End If
        End If

        'Total Tax Deosited and Total Tax deducted 

        dblTotalTDSDeducted = dblTaxDedQ1 + dblTaxDedQ2 + dblTaxDedQ3 + dblTaxDedQ4
        ' Totals add the already-rounded quarter values; for example, quarters of 1000, 1500, 0
        ' and 2500 give 5000. Deducted and deposited both come from TotalTDS, so the two totals
        ' are equal.
        dblTotalTDSDeposited = dblTaxDepQ1 + dblTaxDepQ2 + dblTaxDepQ3 + dblTaxDepQ4


        'Insert Data into Datatable TDS_TRACES_Form16_Payment_Summary inTDS Transaction Database 
        If dblTaxDedQ1 >= 0 Or dblTaxDepQ1 >= 0 Or dblAmtPaidQ1 >= 0 Then
            ' The test fails only when all three amounts are negative. A quarter with no matching
            ' transactions therefore still gets a row of zeros.
            rowCertNoQ1 = dtPaymentSummary.NewRow

            ' AssesseeNo is stored as a number through Val, while the queries put the label text
            ' in unquoted. AY keeps the first four characters of txtAY, the same prefix the delete
            ' and select filters use.
            rowCertNoQ1("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowCertNoQ1("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            rowCertNoQ1("AmtPaid") = dblAmtPaidQ1
            rowCertNoQ1("TaxAmtDeducted") = dblTaxDedQ1
            rowCertNoQ1("TaxAmtDeposited") = dblTaxDepQ1
            ' The receipt number comes from the quarter's own text box, txtReceiptNumber1 for Q1
            ' through txtReceiptNumber4 for Q4.
            rowCertNoQ1("ReceiptNo") = txtReceiptNumber1.Text
            rowCertNoQ1("Quarter") = "Q1"
            ' BookingStatus starts as an empty string for every imported quarter.
            rowCertNoQ1("BookingStatus") = ""
            rowCertNoQ1("CertificateNo") = strCertNo
            ' FormType and CertificateNo repeat the values in the delete filter, so the next
            ' import for this certificate finds and replaces these rows.
            rowCertNoQ1("FormType") = "16New-Corporate"
            dtPaymentSummary.Rows.Add(rowCertNoQ1)
        End If

        If dblTaxDedQ2 >= 0 Or dblTaxDepQ2 >= 0 Or dblAmtPaidQ2 >= 0 Then
            ' This is the same row layout as Q1, filled from the Q2 amounts and txtReceiptNumber2.
            rowCertNoQ1 = dtPaymentSummary.NewRow

            rowCertNoQ1("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowCertNoQ1("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            rowCertNoQ1("AmtPaid") = dblAmtPaidQ2
            rowCertNoQ1("TaxAmtDeducted") = dblTaxDedQ2
            rowCertNoQ1("TaxAmtDeposited") = dblTaxDepQ2
            rowCertNoQ1("ReceiptNo") = txtReceiptNumber2.Text
            rowCertNoQ1("Quarter") = "Q2"
            rowCertNoQ1("BookingStatus") = ""
            rowCertNoQ1("CertificateNo") = strCertNo
            rowCertNoQ1("FormType") = "16New-Corporate"
            dtPaymentSummary.Rows.Add(rowCertNoQ1)
        End If

        If dblTaxDedQ3 >= 0 Or dblTaxDepQ3 >= 0 Or dblAmtPaidQ3 >= 0 Then
            ' This is the same row layout, filled from the Q3 amounts and txtReceiptNumber3.
            rowCertNoQ1 = dtPaymentSummary.NewRow

            rowCertNoQ1("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowCertNoQ1("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            rowCertNoQ1("AmtPaid") = dblAmtPaidQ3
            rowCertNoQ1("TaxAmtDeducted") = dblTaxDedQ3
            rowCertNoQ1("TaxAmtDeposited") = dblTaxDepQ3
            rowCertNoQ1("ReceiptNo") = txtReceiptNumber3.Text
            rowCertNoQ1("Quarter") = "Q3"
            rowCertNoQ1("BookingStatus") = ""
            rowCertNoQ1("CertificateNo") = strCertNo
            rowCertNoQ1("FormType") = "16New-Corporate"
            dtPaymentSummary.Rows.Add(rowCertNoQ1)
        End If

        If dblTaxDedQ4 >= 0 Or dblTaxDepQ4 >= 0 Or dblAmtPaidQ4 >= 0 Then
            ' This is the same row layout, filled from the Q4 amounts and txtReceiptNumber4.
            rowCertNoQ1 = dtPaymentSummary.NewRow

            rowCertNoQ1("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowCertNoQ1("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            rowCertNoQ1("AmtPaid") = dblAmtPaidQ4
            rowCertNoQ1("TaxAmtDeducted") = dblTaxDedQ4
            rowCertNoQ1("TaxAmtDeposited") = dblTaxDepQ4
            rowCertNoQ1("ReceiptNo") = txtReceiptNumber4.Text
            rowCertNoQ1("Quarter") = "Q4"
            rowCertNoQ1("BookingStatus") = ""
            rowCertNoQ1("CertificateNo") = strCertNo
            rowCertNoQ1("FormType") = "16New-Corporate"
            dtPaymentSummary.Rows.Add(rowCertNoQ1)
        End If


        ' UpdateDataSet saves the new rows using the query that loaded the empty table. If it
        ' reports failure and the old rows had been deleted, RestoreRows puts the saved copy back.
        If UpdateDataSet(strSQLPaymentSummary, dtPaymentSummary) = False And blnDeleted Then Connect.RestoreRows(strSQLPaymentSummary, dtOld)


L0:
        ' This is both the normal exit and the point where the error handler resumes.
        Exit Sub

L1:
        ' The error is shown to the user rather than raised again, so the caller gets no error
        ' back.
        MsgBox("Error at frmForm130_16 : ImportPaymentSummaryComputation " & vbCrLf & Err.Description, vbInformation)
        ' The saved copy is restored only if the delete actually ran; an error earlier than the
        ' delete leaves blnDeleted False.
        If blnDeleted Then Connect.RestoreRows(strSQLPaymentSummary, dtOld)
        ' Resume L0 clears the error state and leaves through Exit Sub.
        Resume L0
    End Sub
End Class
