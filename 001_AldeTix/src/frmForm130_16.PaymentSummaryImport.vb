' Rebuilds the four quarterly payment-summary rows of one Form 16 certificate for the assessee
' shown on the form. The stored rows for that assessee, assessment year, form type and certificate
' are copied and then deleted. Next, each quarter's amount paid and TDS are summed from the
' financial-year salary transaction table, using SQL Server or MySQL syntax as blnIsMySql selects.
' The four quarter totals go back to the caller through the ByRef arguments, and one row per
' quarter is added and saved through UpdateDataSet. If the save reports failure, or a runtime
' error occurs after the delete, the copied rows are written back through Connect.RestoreRows.
Imports System.Data.SqlClient
Imports AldeTix.My.Microsoft.VisualBasic.ApplicationServices
Imports ICSharpCode.SharpZipLib.Zip
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.XlsIO.Implementation.CellStyle.Borders
Imports FarPoint.Win.Spread.CellType
Imports Newtonsoft.Json
Imports MySql.Data.MySqlClient
Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

#Region " Import Academic Details "

    ''' <summary>
    ''' strPAN decides how transactions are matched: a real PAN matches on the PAN column, and a
    ''' placeholder or blank PAN matches on the employee name. The two ByRef totals are only
    ''' assigned once all four quarters have been read. If an error occurs before that point, they
    ''' keep whatever values the caller passed in.
    ''' </summary>
    Private Sub ImportPaymentSummary(ByVal strPAN As String, ByVal strEmployeeName As String, ByVal strCertNo As String, ByRef dblTotalTDSDeducted As Double, ByRef dblTotalTDSDeposited As Double)

        On Error GoTo MyErrHandler
        Dim blnRevised As Boolean = False
        Dim strTableName As String = ""
        Dim dtTable As New DataTable
        Dim drRow As DataRow
        Dim strSql As String = ""

        ' Deletes on four keys: assessee number, the first four characters of the AY box, the
        ' fixed form type and the certificate number. Single quotes in the text values are doubled
        ' so they stay inside the SQL literals. Val turns a non-numeric label into 0.
        strSql = "Delete From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='16New-24Q' And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"
        ' Swapping the verb gives a select on exactly the same keys. It runs before the delete, so
        ' dtOld holds the rows about to be removed. Both restore paths, after a failed save and in
        ' the error handler, depend on this copy.
        Dim dtOld As DataTable = GetTable(Replace(strSql, "Delete From", "Select * From"))
        ' blnDeleted gates both restores, so old rows are only written back when this delete
        ' reported success.
        Dim blnDeleted As Boolean = RunSql(strSql)
        Dim dblAmtPaid1 As Double, dblAmtPaid2 As Double, dblAmtPaid3 As Double, dblAmtPaid4 As Double
        Dim dblTaxDeducted1 As Double, dblTaxDeducted2 As Double, dblTaxDeducted3 As Double, dblTaxDeducted4 As Double
        Dim dblTaxDeposited1 As Double, dblTaxDeposited2 As Double, dblTaxDeposited3 As Double, dblTaxDeposited4 As Double

        ' After the delete, this select uses the same keys again. dtTable supplies the column
        ' layout for the new rows. The same strSelectSql is later handed to UpdateDataSet and
        ' RestoreRows, so the delete, the save and the restore all target one key set.
        Dim strSelectSql As String = "Select * From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='16New-24Q' And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"
        dtTable = GetTable(strSelectSql)

        ' Only the exact text "Revised" selects revised transactions; blank or any other text
        ' falls back to "Original". Each quarter reads its own combo box, so quarters can mix
        ' return types.
        If cboQ1.Text = "Revised" Then
            blnRevised = True
        Else
            blnRevised = False
        End If
        ' The year table is named from the financial year selected on frmAssesseeIndex. Each
        ' hyphen becomes an underscore, and the quarter's rows are summed. A year that has no table
        ' is skipped, leaving the quarter at zero.
        strTableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' The quarter values start at zero, so a missing year table or an empty result still gives
        ' a zero row for Q1 below.
        dblTaxDeducted1 = 0
        dblTaxDeposited1 = 0
        dblAmtPaid1 = 0

        If CheckTableExist(strTableName) Then
            ' PAN is trimmed and upper-cased before comparison, so " panapplied " or an all-space
            ' PAN both switch matching to the employee name.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If Not blnIsMySql Then
                    ' Isnull maps a NULL UpdationMode to an empty string. Without it, NULL <>
                    ' 'Delete' would not be true, and rows with no mode would silently drop out of
                    ' the sums.
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q1' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    ' Same query for MySQL, which uses IFNULL where SQL Server uses ISNULL; the
                    ' two branches differ only in that function.
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q1' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And IFnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If
            Else
                If Not blnIsMySql Then
                    ' The column is trimmed on both sides before the comparison, so PAN or name
                    ' values stored with padding still match the value passed in.
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q1' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q1' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And IFnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If
            End If

            If Not blnIsMySql Then
                ' An aggregate without GROUP BY returns a single row, so only one Read is needed.
                Dim rd1 As SqlDataReader = GetReader(strSql)
                If rd1.Read Then
                    ' When no transaction matches, SUM returns NULL, and the IsDBNull check turns
                    ' that into 0. Math.Round with no mode rounds halves to even, so 2500.5
                    ' becomes 2500 and 2501.5 becomes 2502.
                    dblAmtPaid1 = Math.Round(Val(IIf(IsDBNull(rd1("AmtPaid")), 0, rd1("AmtPaid"))))
                    dblTaxDeducted1 = Math.Round(Val(IIf(IsDBNull(rd1("TotalTaxDeducted")), 0, rd1("TotalTaxDeducted"))))
                    dblTaxDeposited1 = Math.Round(Val(IIf(IsDBNull(rd1("TotalTaxDeposited")), 0, rd1("TotalTaxDeposited"))))
                End If
                ' Each reader is closed before the next quarter's query opens another.
                rd1.Close()
            Else
                Dim rdMy1 As MySqlDataReader = GetReaderMysql(strSql)
                If rdMy1.Read Then
                    dblAmtPaid1 = Math.Round(Val(IIf(IsDBNull(rdMy1("AmtPaid")), 0, rdMy1("AmtPaid"))))
                    dblTaxDeducted1 = Math.Round(Val(IIf(IsDBNull(rdMy1("TotalTaxDeducted")), 0, rdMy1("TotalTaxDeducted"))))
                    dblTaxDeposited1 = Math.Round(Val(IIf(IsDBNull(rdMy1("TotalTaxDeposited")), 0, rdMy1("TotalTaxDeposited"))))
                End If
                rdMy1.Close()
            End If
        End If

        ' Q2 repeats the Q1 steps with its own combo box, quarter code and variables. Any change
        ' to the query or rounding has to be made in all four quarter blocks.
        If cboQ2.Text = "Revised" Then
            blnRevised = True
        Else
            blnRevised = False
        End If
        strTableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        dblTaxDeducted2 = 0
        dblTaxDeposited2 = 0
        dblAmtPaid2 = 0

        If CheckTableExist(strTableName) Then
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If Not blnIsMySql Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q2' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q2' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And IFnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If
            Else
                If Not blnIsMySql Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q2' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q2' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And IFnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If
            End If

            If Not blnIsMySql Then
                ' Same read-and-round as Q1; a NULL sum again becomes 0.
                Dim rd2 As SqlDataReader = GetReader(strSql)
                If rd2.Read Then
                    dblAmtPaid2 = Math.Round(Val(IIf(IsDBNull(rd2("AmtPaid")), 0, rd2("AmtPaid"))))
                    dblTaxDeducted2 = Math.Round(Val(IIf(IsDBNull(rd2("TotalTaxDeducted")), 0, rd2("TotalTaxDeducted"))))
                    dblTaxDeposited2 = Math.Round(Val(IIf(IsDBNull(rd2("TotalTaxDeposited")), 0, rd2("TotalTaxDeposited"))))
                End If
                rd2.Close()
            Else
                Dim rdMy2 As MySqlDataReader = GetReaderMysql(strSql)
                If rdMy2.Read Then
                    dblAmtPaid2 = Math.Round(Val(IIf(IsDBNull(rdMy2("AmtPaid")), 0, rdMy2("AmtPaid"))))
                    dblTaxDeducted2 = Math.Round(Val(IIf(IsDBNull(rdMy2("TotalTaxDeducted")), 0, rdMy2("TotalTaxDeducted"))))
                    dblTaxDeposited2 = Math.Round(Val(IIf(IsDBNull(rdMy2("TotalTaxDeposited")), 0, rdMy2("TotalTaxDeposited"))))
                End If
                rdMy2.Close()
            End If
        End If

        ' Q3 block, identical to Q1 apart from cboQ3 and the 'Q3' filter.
        If cboQ3.Text = "Revised" Then
            blnRevised = True
        Else
            blnRevised = False
        End If
        strTableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        dblTaxDeducted3 = 0
        dblTaxDeposited3 = 0
        dblAmtPaid3 = 0

        If CheckTableExist(strTableName) Then
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If Not blnIsMySql Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q3' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q3' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And IFnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If
            Else
                If Not blnIsMySql Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & " Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q3' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & " Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q3' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And IFnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If
            End If

            If Not blnIsMySql Then
                ' Same NULL-to-zero and half-to-even rounding as the other quarters.
                Dim rd3 As SqlDataReader = GetReader(strSql)
                If rd3.Read Then
                    dblAmtPaid3 = Math.Round(Val(IIf(IsDBNull(rd3("AmtPaid")), 0, rd3("AmtPaid"))))
                    dblTaxDeducted3 = Math.Round(Val(IIf(IsDBNull(rd3("TotalTaxDeducted")), 0, rd3("TotalTaxDeducted"))))
                    dblTaxDeposited3 = Math.Round(Val(IIf(IsDBNull(rd3("TotalTaxDeposited")), 0, rd3("TotalTaxDeposited"))))
                End If
                rd3.Close()
            Else
                Dim rdMy3 As MySqlDataReader = GetReaderMysql(strSql)
                If rdMy3.Read Then
                    dblAmtPaid3 = Math.Round(Val(IIf(IsDBNull(rdMy3("AmtPaid")), 0, rdMy3("AmtPaid"))))
                    dblTaxDeducted3 = Math.Round(Val(IIf(IsDBNull(rdMy3("TotalTaxDeducted")), 0, rdMy3("TotalTaxDeducted"))))
                    dblTaxDeposited3 = Math.Round(Val(IIf(IsDBNull(rdMy3("TotalTaxDeposited")), 0, rdMy3("TotalTaxDeposited"))))
                End If
                rdMy3.Close()
            End If
        End If

        ' Q4 block, identical to Q1 apart from cboQ4 and the 'Q4' filter.
        If cboQ4.Text = "Revised" Then
            blnRevised = True
        Else
            blnRevised = False
        End If
        strTableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        dblTaxDeducted4 = 0
        dblTaxDeposited4 = 0
        dblAmtPaid4 = 0

        If CheckTableExist(strTableName) Then
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If Not blnIsMySql Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q4' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q4' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If
            Else
                If Not blnIsMySql Then
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q4' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSql = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter='Q4' And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If
            End If

            If Not blnIsMySql Then
                ' Same read as the other quarters. After this, all four quarter variables hold
                ' rounded values, or zero.
                Dim rd4 As SqlDataReader = GetReader(strSql)
                If rd4.Read Then
                    dblAmtPaid4 = Math.Round(Val(IIf(IsDBNull(rd4("AmtPaid")), 0, rd4("AmtPaid"))))
                    dblTaxDeducted4 = Math.Round(Val(IIf(IsDBNull(rd4("TotalTaxDeducted")), 0, rd4("TotalTaxDeducted"))))
                    dblTaxDeposited4 = Math.Round(Val(IIf(IsDBNull(rd4("TotalTaxDeposited")), 0, rd4("TotalTaxDeposited"))))
                End If
                rd4.Close()
            Else
                Dim rdMy4 As MySqlDataReader = GetReaderMysql(strSql)
                If rdMy4.Read Then
                    dblAmtPaid4 = Math.Round(Val(IIf(IsDBNull(rdMy4("AmtPaid")), 0, rdMy4("AmtPaid"))))
                    dblTaxDeducted4 = Math.Round(Val(IIf(IsDBNull(rdMy4("TotalTaxDeducted")), 0, rdMy4("TotalTaxDeducted"))))
                    dblTaxDeposited4 = Math.Round(Val(IIf(IsDBNull(rdMy4("TotalTaxDeposited")), 0, rdMy4("TotalTaxDeposited"))))
                End If
                rdMy4.Close()
            End If
        End If

        ' The totals add the already-rounded quarter values. For example, Q1 12000, Q2 0, Q3 15000
        ' and Q4 18000 give 45000, whatever decimals the raw sums had.
        dblTotalTDSDeducted = dblTaxDeducted1 + dblTaxDeducted2 + dblTaxDeducted3 + dblTaxDeducted4
        dblTotalTDSDeposited = dblTaxDeposited1 + dblTaxDeposited2 + dblTaxDeposited3 + dblTaxDeposited4

        ' A row is skipped only when all three quarter values are negative. A quarter with no
        ' table or no transactions has zeros, so it still gets a row, with zero amounts.
        If dblTaxDeducted1 >= 0 Or dblTaxDeposited1 >= 0 Or dblAmtPaid1 >= 0 Then
            drRow = dtTable.NewRow
            ' AssesseeNo and the four-character AY are written the same way the delete and select
            ' keys were built. This lets the next import find and replace these rows.
            drRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            drRow.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            drRow.Item("AmtPaid") = dblAmtPaid1
            drRow.Item("TaxAmtDeducted") = dblTaxDeducted1
            drRow.Item("TaxAmtDeposited") = dblTaxDeposited1
            ' Each quarter takes its receipt number from its own text box. BookingStatus is stored
            ' as an empty string, not NULL.
            drRow.Item("ReceiptNo") = txtReceiptNumber1.Text
            drRow.Item("Quarter") = "Q1"
            drRow.Item("BookingStatus") = ""
            drRow.Item("CertificateNo") = strCertNo
            drRow.Item("FormType") = "16New-24Q"
            dtTable.Rows.Add(drRow)
        End If

        If dblTaxDeducted2 >= 0 Or dblTaxDeposited2 >= 0 Or dblAmtPaid2 >= 0 Then
            drRow = dtTable.NewRow
            drRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            drRow.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            drRow.Item("AmtPaid") = dblAmtPaid2
            drRow.Item("TaxAmtDeducted") = dblTaxDeducted2
            drRow.Item("TaxAmtDeposited") = dblTaxDeposited2
            drRow.Item("ReceiptNo") = txtReceiptNumber2.Text
            drRow.Item("Quarter") = "Q2"
            drRow.Item("BookingStatus") = ""
            drRow.Item("CertificateNo") = strCertNo
            drRow.Item("FormType") = "16New-24Q"
            dtTable.Rows.Add(drRow)
        End If

        If dblTaxDeducted3 >= 0 Or dblTaxDeposited3 >= 0 Or dblAmtPaid3 >= 0 Then
            drRow = dtTable.NewRow
            drRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            drRow.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            drRow.Item("AmtPaid") = dblAmtPaid3
            drRow.Item("TaxAmtDeducted") = dblTaxDeducted3
            drRow.Item("TaxAmtDeposited") = dblTaxDeposited3
            drRow.Item("ReceiptNo") = txtReceiptNumber3.Text
            drRow.Item("Quarter") = "Q3"
            drRow.Item("BookingStatus") = ""
            drRow.Item("CertificateNo") = strCertNo
            drRow.Item("FormType") = "16New-24Q"
            dtTable.Rows.Add(drRow)
        End If

        If dblTaxDeducted4 >= 0 Or dblTaxDeposited4 >= 0 Or dblAmtPaid4 >= 0 Then
            drRow = dtTable.NewRow
            drRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            drRow.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            drRow.Item("AmtPaid") = dblAmtPaid4
            drRow.Item("TaxAmtDeducted") = dblTaxDeducted4
            drRow.Item("TaxAmtDeposited") = dblTaxDeposited4
            drRow.Item("ReceiptNo") = txtReceiptNumber4.Text
            drRow.Item("Quarter") = "Q4"
            drRow.Item("BookingStatus") = ""
            drRow.Item("CertificateNo") = strCertNo
            drRow.Item("FormType") = "16New-24Q"
            dtTable.Rows.Add(drRow)
        End If

        ' The VB And operator does not short-circuit, but UpdateDataSet is the first operand, so
        ' the save is attempted every time. The old rows are put back only when the save reports
        ' failure and the earlier delete succeeded. If the delete had not succeeded, there is
        ' nothing to restore.
        If UpdateDataSet(strSelectSql, dtTable) = False And blnDeleted Then Connect.RestoreRows(strSelectSql, dtOld)

EndHandler:
        ' Exit Sub stops the normal path from falling through into the error handler below.
        Exit Sub
' Any runtime error in this method shows the error text in a message box, writes back the rows
' deleted at the start and then leaves the method. No error is passed back to the caller.
MyErrHandler:
        MsgBox("Error at frmForm130_16 : ImportPaymentSummary " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' An error raised before or during the delete leaves blnDeleted False, so nothing is
        ' restored in that case.
        If blnDeleted Then Connect.RestoreRows(strSelectSql, dtOld)
        ' Resume clears the error state and jumps to EndHandler, so the method always returns
        ' normally, even after a failure.
        Resume EndHandler
    End Sub

#End Region

End Class
