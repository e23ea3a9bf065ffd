' Replaces the saved quarterly payment summary of one certificate with figures recomputed from the
' year's 24Q salary rows. The rows about to be removed are first copied, then deleted. Each
' quarter's amount paid and tax are then summed from a derived table over the year's table,
' matching the employee by PAN, or by name when the PAN is a placeholder or blank. One row per
' quarter is appended to a table loaded with the same filter and saved in a single call, and the
' copied rows are written back if that save fails or a runtime error occurs. Inputs other than the
' arguments come from form controls and the blnIsMySql flag, which picks SQL Server or MySQL
' syntax and reader types.
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports Syncfusion.DocToPDFConverter
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the four quarterly payment summary rows (Q1 to Q4) of one certificate from the
    ''' saved 24Q quarters. The yearly deducted and deposited totals go back through the ByRef
    ''' arguments.
    ''' </summary>
    Private Sub ImportPaymentSummary(ByVal strPAN As String, ByVal strEmployeeName As String, ByVal strCertNo As String, ByRef dblTotalTDSDeducted As Double, ByRef dblTotalTDSDeposited As Double)
        ' Any runtime error below jumps to L1. The ByRef totals are assigned only near the end, so
        ' an earlier error leaves the caller's values unchanged.
        On Error GoTo L1
        ' Reused for every quarter and reset from that quarter's combo box before its query is
        ' built, so one quarter's choice never carries into the next.
        Dim blnRevised As Boolean
        Dim strTableName As String = ""
        Dim strSql As String = ""
        ' The 24Q quarter forms save their rows in the year's table, by Quarter, with the tax in TotalTDS:
        ' each quarter reads them under the names used below.
        Dim strYearTable As String = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Opens a derived table that the quarter code closes. For Q1 the text ends in "Where
        ' Quarter='Q1') T", so the outer queries read the alias T. The table name is quoted with
        ' backticks for MySQL and brackets otherwise, and TotalTDS is exposed under both tax
        ' names, so deducted and deposited always get the same sum.
        Dim strSaved As String = "(Select AssesseeNo, ReturnType, UpdationMode, EmployeeName, PAN, AmountPaid, TotalTDS As TotalTDSDeducted, TotalTDS As TotalTDSDeposited From " & IIf(blnIsMySql, "`" & strYearTable & "`", "[" & strYearTable & "]") & " Where Quarter='"
        Dim dr1 As DataRow
        ' The filter uses the assessee number, the first four characters of txtAY, FormType
        ' '16-24Q' and the certificate number, with apostrophes doubled inside the literals. The
        ' report query below repeats exactly this filter, so both always address the same set of
        ' rows.
        strSql = "Delete From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='16-24Q' And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"
        ' Turns the delete into a select of the same rows and reads them before the delete runs.
        ' This copy is the only source RestoreRows has for putting them back.
        Dim dtOld As DataTable = Connect.GetTable(Replace(strSql, "Delete From", "Select * From"))
        ' RunSql's result gates both restore paths. If the delete did not succeed, nothing is
        ' written back after a later failure, which avoids duplicating rows that are still
        ' present.
        Dim blnDeleted As Boolean = RunSql(strSql)
        Dim dblAmtPaidQ1 As Double
        Dim dblAmtPaidQ2 As Double
        Dim dblAmtPaidQ3 As Double
        Dim dblAmtPaidQ4 As Double

        Dim dblTotalTDSDeductedQ1 As Double
        Dim dblTotalTDSDeductedQ2 As Double
        Dim dblTotalTDSDeductedQ3 As Double
        Dim dblTotalTDSDeductedQ4 As Double
        Dim dblTotalTDSDeposQ1 As Double
        Dim dblTotalTDSDeposQ2 As Double
        Dim dblTotalTDSDeposQ3 As Double
        Dim dblTotalTDSDeposQ4 As Double
        ' Serves two purposes: it loads dtReport, and it is the select that UpdateDataSet and
        ' RestoreRows work from. Because it is read after the delete, dtReport holds only rows the
        ' delete left behind, and the new quarter rows are appended to it.
        Dim strReportSql As String = "Select * From TDS_TRACES_Form16_Payment_Summary" & " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='16-24Q' And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"
        Dim dtReport As DataTable = GetTable(strReportSql)
        ' Only the exact text "Revised" selects revised return rows. Any other text, including an
        ' empty box, sums the Original rows.
        If cboQ1.Text = "Revised" Then
            blnRevised = True
        Else
            blnRevised = False
        End If
        strTableName = strSaved & "Q1') T"
        dblTotalTDSDeductedQ1 = 0
        dblTotalTDSDeposQ1 = 0

        dblAmtPaidQ1 = 0
        ' When the year's table does not exist, no query runs and this quarter counts as zero.
        If CheckTableExist(strYearTable) Then
            ' The PAN is trimmed and upper-cased before the test, so " panapplied " counts as a
            ' placeholder. Placeholders and blank PANs are matched on the trimmed EmployeeName
            ' column, because a placeholder is shared by many employees and cannot pick out one of
            ' them.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                ' The four statements differ only in Isnull versus Ifnull and in the match column.
                ' In both dialects a null UpdationMode becomes '' and still counts; only rows
                ' marked 'Delete' are left out.
                If blnIsMySql = False Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If
            Else
                If blnIsMySql = False Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If
            End If
            ' A Sum with no Group By returns one row even when nothing matches, with null sums in
            ' that case. The null checks then turn those into 0.
            If blnIsMySql = False Then
                Dim drTemp As SqlClient.SqlDataReader = GetReader(strSql)
                If drTemp.HasRows = True Then
                    drTemp.Read()
                    ' Val reads the value as a number, and Math.Round rounds it to a whole number
                    ' using round-half-to-even. A sum of 1234.5 becomes 1234 and 1235.5 becomes
                    ' 1236.
                    dblAmtPaidQ1 = Math.Round(Val(IIf(IsDBNull(drTemp("AmtPaid")) = True, 0, drTemp("AmtPaid"))))
                    dblTotalTDSDeductedQ1 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeducted")) = True, 0, drTemp("TotalTaxDeducted"))))
                    dblTotalTDSDeposQ1 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeposited")) = True, 0, drTemp("TotalTaxDeposited"))))
                End If
                ' Closed right after the single read, so the reader is not still open when the
                ' next quarter's query is run.
                drTemp.Close()
            Else
                Dim drTemp As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(strSql)
                If drTemp.HasRows = True Then
                    drTemp.Read()
                    dblAmtPaidQ1 = Math.Round(Val(IIf(IsDBNull(drTemp("AmtPaid")) = True, 0, drTemp("AmtPaid"))))
                    dblTotalTDSDeductedQ1 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeducted")) = True, 0, drTemp("TotalTaxDeducted"))))
                    dblTotalTDSDeposQ1 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeposited")) = True, 0, drTemp("TotalTaxDeposited"))))
                End If
                drTemp.Close()
            End If
        End If

        '2nd Quarter
        If cboQ2.Text = "Revised" Then
            blnRevised = True
        Else
            blnRevised = False
        End If
        ' Same steps as Q1, driven by cboQ2. Only the quarter code in the derived table and the
        ' target variables change.
        strTableName = strSaved & "Q2') T"
        dblTotalTDSDeductedQ2 = 0
        dblTotalTDSDeposQ2 = 0

        dblAmtPaidQ2 = 0
        ' Repeats the table check for each quarter. With no year's table, every quarter stays at
        ' zero and the totals come out as zero.
        If CheckTableExist(strYearTable) Then
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If
            Else
                If blnIsMySql = False Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If
            End If
            If blnIsMySql = False Then
                Dim drTemp As SqlClient.SqlDataReader = GetReader(strSql)
                If drTemp.HasRows = True Then
                    drTemp.Read()
                    dblAmtPaidQ2 = Math.Round(Val(IIf(IsDBNull(drTemp("AmtPaid")) = True, 0, drTemp("AmtPaid"))))
                    dblTotalTDSDeductedQ2 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeducted")) = True, 0, drTemp("TotalTaxDeducted"))))
                    dblTotalTDSDeposQ2 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeposited")) = True, 0, drTemp("TotalTaxDeposited"))))
                End If
                drTemp.Close()
            Else
                Dim drTemp As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(strSql)
                If drTemp.HasRows = True Then
                    drTemp.Read()
                    dblAmtPaidQ2 = Math.Round(Val(IIf(IsDBNull(drTemp("AmtPaid")) = True, 0, drTemp("AmtPaid"))))
                    dblTotalTDSDeductedQ2 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeducted")) = True, 0, drTemp("TotalTaxDeducted"))))
                    dblTotalTDSDeposQ2 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeposited")) = True, 0, drTemp("TotalTaxDeposited"))))
                End If
                drTemp.Close()
            End If
        End If


        '3rd Quarter
        If cboQ3.Text = "Revised" Then
            blnRevised = True
        Else
            blnRevised = False
        End If
        ' Q3 follows the Q1 steps with cboQ3.
        strTableName = strSaved & "Q3') T"
        dblTotalTDSDeductedQ3 = 0
        dblTotalTDSDeposQ3 = 0

        dblAmtPaidQ3 = 0
        If CheckTableExist(strYearTable) Then
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If
            Else
                If blnIsMySql = False Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & " " & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If
            End If
            If blnIsMySql = False Then
                Dim drTemp As SqlClient.SqlDataReader = GetReader(strSql)
                ' Read returns False when there is no row. This gives the same result as the
                ' HasRows check used in the other quarters, because the aggregate returns at most
                ' one row.
                If drTemp.Read = True Then
                    dblAmtPaidQ3 = Math.Round(Val(IIf(IsDBNull(drTemp("AmtPaid")) = True, 0, drTemp("AmtPaid"))))
                    dblTotalTDSDeductedQ3 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeducted")) = True, 0, drTemp("TotalTaxDeducted"))))
                    dblTotalTDSDeposQ3 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeposited")) = True, 0, drTemp("TotalTaxDeposited"))))
                End If
                drTemp.Close()
            Else
                Dim drTemp As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(strSql)
                If drTemp.Read = True Then
                    dblAmtPaidQ3 = Math.Round(Val(IIf(IsDBNull(drTemp("AmtPaid")) = True, 0, drTemp("AmtPaid"))))
                    dblTotalTDSDeductedQ3 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeducted")) = True, 0, drTemp("TotalTaxDeducted"))))
                    dblTotalTDSDeposQ3 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeposited")) = True, 0, drTemp("TotalTaxDeposited"))))
                End If
                drTemp.Close()
            End If
        End If

        '4th Quarter
        If cboQ4.Text = "Revised" Then
            blnRevised = True
        Else
            blnRevised = False
        End If
        ' Q4 follows the Q1 steps with cboQ4 and is the last quarter summed before the yearly
        ' totals.
        strTableName = strSaved & "Q4') T"
        dblTotalTDSDeductedQ4 = 0
        dblTotalTDSDeposQ4 = 0

        dblAmtPaidQ4 = 0
        If CheckTableExist(strYearTable) Then
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If
            Else
                If blnIsMySql = False Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & " " & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDSDeducted)as TotalTaxDeducted, sum(TotalTDSDeposited) As TotalTaxDeposited From " & strTableName & " " & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If
            End If
            If blnIsMySql = False Then
                Dim drTemp As SqlClient.SqlDataReader = GetReader(strSql)
                If drTemp.HasRows = True Then
                    drTemp.Read()
                    dblAmtPaidQ4 = Math.Round(Val(IIf(IsDBNull(drTemp("AmtPaid")) = True, 0, drTemp("AmtPaid"))))
                    dblTotalTDSDeductedQ4 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeducted")) = True, 0, drTemp("TotalTaxDeducted"))))
                    dblTotalTDSDeposQ4 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeposited")) = True, 0, drTemp("TotalTaxDeposited"))))
                End If
                drTemp.Close()
            Else
                Dim drTemp As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(strSql)
                If drTemp.HasRows = True Then
                    drTemp.Read()
                    dblAmtPaidQ4 = Math.Round(Val(IIf(IsDBNull(drTemp("AmtPaid")) = True, 0, drTemp("AmtPaid"))))
                    dblTotalTDSDeductedQ4 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeducted")) = True, 0, drTemp("TotalTaxDeducted"))))
                    dblTotalTDSDeposQ4 = Math.Round(Val(IIf(IsDBNull(drTemp("TotalTaxDeposited")) = True, 0, drTemp("TotalTaxDeposited"))))
                End If
                drTemp.Close()
            End If
        End If
        ' The yearly totals are sums of already rounded quarter values. For example, 1000 + 1500 +
        ' 0 + 2000 gives 4500. Deducted and deposited share TotalTDS as their source, so both
        ' totals come out equal.
        dblTotalTDSDeducted = dblTotalTDSDeductedQ1 + dblTotalTDSDeductedQ2 + dblTotalTDSDeductedQ3 + dblTotalTDSDeductedQ4
        dblTotalTDSDeposited = dblTotalTDSDeposQ1 + dblTotalTDSDeposQ2 + dblTotalTDSDeposQ3 + dblTotalTDSDeposQ4

        ' A row is added when any of the quarter's three amounts is zero or more. A quarter with
        ' no matching or saved rows therefore still gets a row of zeros. Only a quarter whose
        ' three sums are all negative is left out.
        If dblTotalTDSDeductedQ1 >= 0 Or dblTotalTDSDeposQ1 >= 0 Or dblAmtPaidQ1 >= 0 Then
            dr1 = dtReport.NewRow
            dr1("AssesseeNo") = Val(lblAssesseeNo.Text)
            ' AY is stored as the same four characters used in the delete filter, so a later run
            ' of this method finds these rows and replaces them.
            dr1("AY") = Strings.Left(txtAY.Text, 4)
            dr1("AmtPaid") = dblAmtPaidQ1
            dr1("TaxAmtDeducted") = dblTotalTDSDeductedQ1
            dr1("TaxAmtDeposited") = dblTotalTDSDeposQ1
            ' Each quarter takes its receipt number from its own text box, txtReceiptNumber1
            ' through 4. The number is stored as typed, even when empty.
            dr1("ReceiptNo") = txtReceiptNumber1.Text
            dr1("Quarter") = "Q1"
            dr1("BookingStatus") = ""
            dr1("CertificateNo") = strCertNo
            dr1("FormType") = "16-24Q"
            dtReport.Rows.Add(dr1)
        End If
        ' Q2 row, added under the same rule as Q1.
        If dblTotalTDSDeductedQ2 >= 0 Or dblTotalTDSDeposQ2 >= 0 Or dblAmtPaidQ2 >= 0 Then
            dr1 = dtReport.NewRow
            dr1("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr1("AY") = Strings.Left(txtAY.Text, 4)
            dr1("AmtPaid") = dblAmtPaidQ2
            dr1("TaxAmtDeducted") = dblTotalTDSDeductedQ2
            dr1("TaxAmtDeposited") = dblTotalTDSDeposQ2
            dr1("ReceiptNo") = txtReceiptNumber2.Text
            dr1("Quarter") = "Q2"
            dr1("BookingStatus") = ""
            dr1("CertificateNo") = strCertNo
            dr1("FormType") = "16-24Q"
            dtReport.Rows.Add(dr1)
        End If
        ' Q3 row, added under the same rule as Q1.
        If dblTotalTDSDeductedQ3 >= 0 Or dblTotalTDSDeposQ3 >= 0 Or dblAmtPaidQ3 >= 0 Then
            dr1 = dtReport.NewRow
            dr1("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr1("AY") = Strings.Left(txtAY.Text, 4)
            dr1("AmtPaid") = dblAmtPaidQ3
            dr1("TaxAmtDeducted") = dblTotalTDSDeductedQ3
            dr1("TaxAmtDeposited") = dblTotalTDSDeposQ3
            dr1("ReceiptNo") = txtReceiptNumber3.Text
            dr1("Quarter") = "Q3"
            dr1("BookingStatus") = ""
            dr1("CertificateNo") = strCertNo
            dr1("FormType") = "16-24Q"
            dtReport.Rows.Add(dr1)
        End If

        ' Q4 row, added under the same rule as Q1.
        If dblTotalTDSDeductedQ4 >= 0 Or dblTotalTDSDeposQ4 >= 0 Or dblAmtPaidQ4 >= 0 Then
            dr1 = dtReport.NewRow
            dr1("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr1("AY") = Strings.Left(txtAY.Text, 4)
            dr1("AmtPaid") = dblAmtPaidQ4
            dr1("TaxAmtDeducted") = dblTotalTDSDeductedQ4
            dr1("TaxAmtDeposited") = dblTotalTDSDeposQ4
            dr1("ReceiptNo") = txtReceiptNumber4.Text
            dr1("Quarter") = "Q4"
            dr1("BookingStatus") = ""
            dr1("CertificateNo") = strCertNo
            dr1("FormType") = "16-24Q"
            dtReport.Rows.Add(dr1)
        End If
        ' Writes the appended rows through the report select. VB's And does not short-circuit, but
        ' UpdateDataSet is the left operand, so it always runs first. The copied rows are restored
        ' only when the save reports failure and the earlier delete had succeeded.
        If Connect.UpdateDataSet(strReportSql, dtReport) = False And blnDeleted Then Connect.RestoreRows(strReportSql, dtOld)
' The normal path leaves here. The error path also returns here through Resume, which clears the
' pending error first.
L0:     Exit Sub
' The error is only shown to the user and is not passed to the caller. Rows deleted at the start
' are written back if a later step fails.
L1:     MsgBox("Error at frmForm16 : ImportPaymentSummary " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' An error raised before the delete ran leaves blnDeleted False, so in that case nothing
        ' is written back.
        If blnDeleted Then Connect.RestoreRows(strReportSql, dtOld)
        ' Returns to L0 so the handler ends with the error cleared. The caller gets no signal of
        ' the failure other than totals that may be unchanged.
        Resume L0
    End Sub

End Class
