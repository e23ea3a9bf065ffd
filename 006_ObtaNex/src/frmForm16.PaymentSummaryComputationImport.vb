' Rebuilds the four quarterly payment summary rows of one '16-Corporate' certificate from the
' salary TDS transactions saved in the financial year's table. The method first copies and then
' deletes the assessee's existing summary rows for the assessment year and certificate. For each
' quarter it runs one aggregate query, chosen by whether the PAN can identify the employee and by
' the database engine. It writes one row per quarter back through the empty table loaded after the
' delete. Quarter figures are rounded and then added into the yearly deducted and deposited totals
' returned by reference. The form's assessee label, AY box, quarter combos and receipt boxes, and
' the year combo on frmAssesseeIndex, must be filled before the call.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports VB = Microsoft.VisualBasic
Imports System
Imports RestSharp
Imports Newtonsoft.Json
Imports System.Web.UI.WebControls
Imports System.ServiceModel

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

#Region "Import Payment Summary for Quarter from earlier year Computation"
    ''' <summary>
    ''' strPAN and strEmployeeName only choose and fill the transaction filter. strCertNo both
    ''' filters the summary table and is written into every new row, so the same certificate text
    ''' must be passed on each run for the rows to be replaced.
    ''' </summary>
    Private Sub ImportPaymentSummaryComputation(ByVal strPAN As String, ByVal strEmployeeName As String, ByVal strCertNo As String, ByRef dblTotalTDSDeducted As Double, ByRef dblTotalTDSDeposited As Double)
        ' Any failure shows the message and leaves through ExitPart. If it happens after the
        ' delete, the old summary rows are written back, and the ByRef totals keep the caller's
        ' values because they are set only after all four quarters are read.
        On Error GoTo ErrPart

        ' One flag serves all four quarters. It holds only the return type of the quarter
        ' currently being queried.
        Dim blnRevised As Boolean = False
        Dim strTableName As String = ""
        ' _row is reused for each new summary row. Every NewRow call replaces it after the
        ' previous row has been added to dt.
        Dim _row As System.Data.DataRow
        ' The empty table created here is replaced when the summary query is loaded. Only that
        ' loaded table's columns are used.
        Dim dt As New DataTable
        Dim strSQL As String = ""
        ' Existing summary rows for this assessee, assessment year, form type and certificate are
        ' removed first, so running the import again replaces the four quarter rows rather than
        ' adding a second set.
        strSQL = "Delete From TDS_TRACES_Form16_Payment_Summary" & _
                                          " Where AssesseeNo=" & lblAssesseeNo.Text & _
                                          " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "'" & _
                                          " And FormType='16-Corporate' And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"

        ' The connection check runs once, before the copy and the delete. No later query in this
        ' method repeats it.
        DataGateway.CheckDatabaseConnection()

        ' The copy uses the delete's own filter with only the verb swapped, so it holds exactly
        ' the rows the delete removes. These are the rows handed to RestoreRows on a failed save
        ' or on an error.
        Dim dtOld As DataTable = Connect.GetTable(Replace(strSQL, "Delete From", "Select * From"))
        ' blnDeleted gates both restore calls. If RunSql reports that the delete failed, the
        ' copied rows are never written back, so they are not duplicated.
        Dim blnDeleted As Boolean = Connect.RunSql(strSQL)

        ' This runs after the delete, so it returns no rows, only the table's columns. NewRow
        ' below takes its columns from here, and every row saved at the end is a new row.
        strSQL = "Select * From TDS_TRACES_Form16_Payment_Summary" & _
                                               " Where AssesseeNo=" & lblAssesseeNo.Text & _
                                               " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "'" & _
                                               " And FormType='16-Corporate' And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"

        ' dt is loaded through the same filter that the save uses later, so the schema and the
        ' target rows agree.
        dt = Connect.GetTable(strSQL)
        ' The summary query is kept aside because strSQL is overwritten by each quarter's
        ' transaction query. The save and the restores need this query, not the last quarter's
        ' text.
        Dim strSummarySQL As String = strSQL

        ' Each quarter picks its own return type. Only the exact text "Revised" selects revised
        ' rows. Any other combo text, including empty, selects "Original".
        If cboQ1.Text = "Revised" Then
            blnRevised = True
        Else
            blnRevised = False
        End If

        ' Transactions are kept in one table per financial year, named from the year chosen on the
        ' assessee index form. If that table does not exist, every quarter stays at zero.
        strTableName = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text

        ' Each quarter keeps three figures: amount paid, tax deducted and tax deposited. They stay
        ' zero when the read finds no row or when the year table is missing.
        Dim dblTotalTaxPaidQ1 As Double = 0.0
        Dim dblTotalTaxDeductedQ1 As Double = 0.0
        Dim dblTotalTaxDepositedQ1 As Double = 0.0

        Dim dblTotalTaxPaidQ2 As Double = 0.0
        Dim dblTotalTaxDeductedQ2 As Double = 0.0
        Dim dblTotalTaxDepositedQ2 As Double = 0.0

        Dim dblTotalTaxPaidQ3 As Double = 0.0
        Dim dblTotalTaxDeductedQ3 As Double = 0.0
        Dim dblTotalTaxDepositedQ3 As Double = 0.0

        Dim dblTotalTaxPaidQ4 As Double = 0.0
        Dim dblTotalTaxDeductedQ4 As Double = 0.0
        Dim dblTotalTaxDepositedQ4 As Double = 0.0

        ' The existence check is made once for all four quarters, so either every quarter is
        ' queried or none is.
        If TaxPro_TDS.CheckTableExist(strTableName) = True Then

            ' These PAN placeholders, and an empty or Nothing PAN (VB Trim turns Nothing into ""),
            ' cannot identify the employee, so the name is matched instead. The stored name or PAN
            ' is trimmed in SQL but the argument is not, so the caller must pass trimmed text or
            ' nothing matches.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                ' SQL Server and MySQL need different null functions, Isnull and Ifnull. Otherwise
                ' the two queries must stay identical.
                If TaxPro_TDS.blnIsMySql = False Then
                    ' Deducted and deposited are both Sum(TotalTDS), so the two totals are always
                    ' equal for a quarter, and so are the yearly totals returned through the ByRef
                    ' arguments.
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                                        " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                                        " And Isnull(UpdationMode,'') <> 'Delete'" & _
                                        " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                           " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                           " And Ifnull(UpdationMode,'') <> 'Delete'" & _
                           " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If

            Else
                ' With a usable PAN, rows are matched on the trimmed stored PAN alone. The
                ' employee name argument plays no part in this branch.
                If TaxPro_TDS.blnIsMySql = False Then
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                                        " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                                        " And Isnull(UpdationMode,'') <> 'Delete'" & _
                                        " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                                            " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                                            " And Ifnull(UpdationMode,'') <> 'Delete'" & _
                                            " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If

            End If

            ' The reader type follows the same engine flag as the query text. The Isnull form
            ' therefore goes to SqlDataReader and the Ifnull form goes to MySqlDataReader.
            If TaxPro_TDS.blnIsMySql = False Then
                ' Only the first row is read. The aggregate has no GROUP BY, so there is never
                ' more than one row.
                Dim dr1 As SqlDataReader = Connect.GetReader(strSQL)
                If dr1.Read = True Then
                    ' SUM over no matching rows still returns one row with NULL columns, which is
                    ' read here as 0. Math.Round uses banker's rounding, so 1234.5 becomes 1234
                    ' and 1235.5 becomes 1236.
                    dblTotalTaxPaidQ1 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("AmtPaid")) = True, 0, dr1.Item("AmtPaid"))))
                    ' Val turns the database value into a Double before rounding. For example, a
                    ' summed TotalTDS of 1500.75 is stored as 1501.
                    dblTotalTaxDeductedQ1 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeducted")) = True, 0, dr1.Item("TotalTaxDeducted"))))
                    dblTotalTaxDepositedQ1 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeposited")) = True, 0, dr1.Item("TotalTaxDeposited"))))
                End If
                ' The reader is closed before Q2 opens its own, so this method never holds two
                ' open readers at once.
                dr1.Close()
            Else
                ' The MySQL read mirrors the SQL Server read field for field. The column aliases
                ' are the same in both query forms, so the same names work here.
                Dim dr1 As MySqlDataReader = Connect.GetReaderMysql(strSQL)
                If dr1.Read = True Then
                    dblTotalTaxPaidQ1 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("AmtPaid")) = True, 0, dr1.Item("AmtPaid"))))
                    dblTotalTaxDeductedQ1 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeducted")) = True, 0, dr1.Item("TotalTaxDeducted"))))
                    dblTotalTaxDepositedQ1 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeposited")) = True, 0, dr1.Item("TotalTaxDeposited"))))
                End If
                dr1.Close()
            End If

            ' blnRevised is reused, so it must be reset from this quarter's combo before the query
            ' is built.
            If cboQ2.Text = "Revised" Then
                blnRevised = True
            Else
                blnRevised = False
            End If

            ' The PAN test is repeated for every quarter with the same result, since strPAN does
            ' not change. For example, " panapplied " trims and upper-cases to PANAPPLIED, so the
            ' name query is chosen.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If TaxPro_TDS.blnIsMySql = False Then

                    ' This is the same name query as Q1 with Quarter='Q2'. The lower-case isnull
                    ' behaves the same in SQL Server.
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                   " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                   " And isnull(UpdationMode,'') <> 'Delete'" & _
                   " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                   " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                   " And ifnull(UpdationMode,'') <> 'Delete'" & _
                   " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If

            Else
                If TaxPro_TDS.blnIsMySql = False Then

                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                                        " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                                        " And Isnull(UpdationMode,'') <> 'Delete'" & _
                                        " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                                        " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                                        " And Ifnull(UpdationMode,'') <> 'Delete'" & _
                                        " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If
            End If
            ' Reading Q2 follows the Q1 steps exactly. A sum over no rows reads as 0, and each
            ' figure is rounded to a whole amount.
            If TaxPro_TDS.blnIsMySql = False Then
                Dim dr1 As SqlDataReader = Connect.GetReader(strSQL)
                If dr1.Read = True Then
                    dblTotalTaxPaidQ2 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("AmtPaid")) = True, 0, dr1.Item("AmtPaid"))))
                    dblTotalTaxDeductedQ2 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeducted")) = True, 0, dr1.Item("TotalTaxDeducted"))))
                    dblTotalTaxDepositedQ2 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeposited")) = True, 0, dr1.Item("TotalTaxDeposited"))))
                End If
                dr1.Close()
            Else
                Dim dr1 As MySqlDataReader = Connect.GetReaderMysql(strSQL)
                If dr1.Read = True Then
                    dblTotalTaxPaidQ2 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("AmtPaid")) = True, 0, dr1.Item("AmtPaid"))))
                    dblTotalTaxDeductedQ2 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeducted")) = True, 0, dr1.Item("TotalTaxDeducted"))))
                    dblTotalTaxDepositedQ2 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeposited")) = True, 0, dr1.Item("TotalTaxDeposited"))))
                End If
                dr1.Close()
            End If


            ' Q3 takes its return type from cboQ3 alone. Changing one quarter's combo affects only
            ' that quarter's row.
            If cboQ3.Text = "Revised" Then
                blnRevised = True
            Else
                blnRevised = False
            End If
            ' These are the same four query forms as Q1, differing only in Quarter='Q3'.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If TaxPro_TDS.blnIsMySql = False Then
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                                        " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                                        " And isnull(UpdationMode,'') <> 'Delete'" & _
                                        " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                                   " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                                   " And ifnull(UpdationMode,'') <> 'Delete'" & _
                                   " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If

            Else
                If TaxPro_TDS.blnIsMySql = False Then
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                                       " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                                       " And Isnull(UpdationMode,'') <> 'Delete'" & _
                                        " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                                      " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                                      " And Ifnull(UpdationMode,'') <> 'Delete'" & _
                                       " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If

            End If
            ' The Q3 figures are rounded the same way. For example, a paid sum of 98765.4 becomes
            ' 98765.
            If TaxPro_TDS.blnIsMySql = False Then
                Dim dr1 As SqlDataReader = Connect.GetReader(strSQL)
                If dr1.Read = True Then
                    dblTotalTaxPaidQ3 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("AmtPaid")) = True, 0, dr1.Item("AmtPaid"))))
                    dblTotalTaxDeductedQ3 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeducted")) = True, 0, dr1.Item("TotalTaxDeducted"))))
                    dblTotalTaxDepositedQ3 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeposited")) = True, 0, dr1.Item("TotalTaxDeposited"))))
                End If
                dr1.Close()
            Else
                Dim dr1 As MySqlDataReader = Connect.GetReaderMysql(strSQL)
                If dr1.Read = True Then
                    dblTotalTaxPaidQ3 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("AmtPaid")) = True, 0, dr1.Item("AmtPaid"))))
                    dblTotalTaxDeductedQ3 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeducted")) = True, 0, dr1.Item("TotalTaxDeducted"))))
                    dblTotalTaxDepositedQ3 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeposited")) = True, 0, dr1.Item("TotalTaxDeposited"))))
                End If
                dr1.Close()
            End If


            ' Q4 is the last quarter to reuse blnRevised. After this, the flag is no longer read.
            If cboQ4.Text = "Revised" Then
                blnRevised = True
            Else
                blnRevised = False
            End If

            ' The Q4 query choice follows the same PAN test and engine flag as the earlier
            ' quarters.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If TaxPro_TDS.blnIsMySql = False Then
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                                       " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                                       " And Isnull(UpdationMode,'') <> 'Delete'" & _
                                       " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                                       " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                                       " And Ifnull(UpdationMode,'') <> 'Delete'" & _
                                       " And LTrim(RTrim(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'"
                End If

            Else
                If TaxPro_TDS.blnIsMySql = False Then
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                                           " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                                           " And Isnull(UpdationMode,'') <> 'Delete'" & _
                                            " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                Else
                    strSQL = "Select Sum(AmountPaid) as AmtPaid , Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited" & _
                                                      " From " & strTableName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & _
                                                      " And Ifnull(UpdationMode,'') <> 'Delete'" & _
                                                       " And LTrim(RTrim(PAN)) = '" & Replace(strPAN, "'", "''") & "'"
                End If

            End If
            ' The Q4 figures complete the twelve values that feed the yearly totals and the four
            ' rows below.
            If TaxPro_TDS.blnIsMySql = False Then
                Dim dr1 As SqlDataReader = Connect.GetReader(strSQL)
                If dr1.Read = True Then
                    dblTotalTaxPaidQ4 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("AmtPaid")) = True, 0, dr1.Item("AmtPaid"))))
                    dblTotalTaxDeductedQ4 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeducted")) = True, 0, dr1.Item("TotalTaxDeducted"))))
                    dblTotalTaxDepositedQ4 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeposited")) = True, 0, dr1.Item("TotalTaxDeposited"))))
                End If
                dr1.Close()
                If Not dr1 Is Nothing Then
                    dr1.Close()
                End If
            Else
                ' The MySQL Q4 read uses the same aliases and the same null-to-zero handling as
                ' the SQL Server branch.
                Dim dr1 As MySqlDataReader = Connect.GetReaderMysql(strSQL)
                If dr1.Read = True Then
                    dblTotalTaxPaidQ4 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("AmtPaid")) = True, 0, dr1.Item("AmtPaid"))))
                    dblTotalTaxDeductedQ4 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeducted")) = True, 0, dr1.Item("TotalTaxDeducted"))))
                    dblTotalTaxDepositedQ4 = System.Math.Round(Val(IIf(IsDBNull(dr1.Item("TotalTaxDeposited")) = True, 0, dr1.Item("TotalTaxDeposited"))))
                End If
                dr1.Close()
                If Not dr1 Is Nothing Then
                    dr1.Close()
                End If
            End If
        End If

        ' Yearly totals are plain sums of the rounded quarter totals, e.g. Q1 1000 + Q2 1500 + Q3
        ' 0 + Q4 2000 = 4500.
        dblTotalTDSDeducted = dblTotalTaxDeductedQ1 + dblTotalTaxDeductedQ2 + dblTotalTaxDeductedQ3 + dblTotalTaxDeductedQ4

        dblTotalTDSDeposited = dblTotalTaxDepositedQ1 + dblTotalTaxDepositedQ2 + dblTotalTaxDepositedQ3 + dblTotalTaxDepositedQ4

        ' A row is added unless all three totals for the quarter are negative. A quarter with no
        ' matching transactions, or a year whose transaction table is missing, still gets a row of
        ' zeros, so four rows are normally written.
        If dblTotalTaxDeductedQ1 >= 0 Or dblTotalTaxDepositedQ1 >= 0 Or dblTotalTaxPaidQ1 >= 0 Then
            ' NewRow gives the row the summary table's schema. Every column name assigned below
            ' must exist in TDS_TRACES_Form16_Payment_Summary, or the assignment raises an error
            ' and control goes to ErrPart.
            _row = dt.NewRow()
            ' AssesseeNo is compared unquoted in every query and stored through Val, so the label
            ' is expected to hold a number.
            _row.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            ' Only the first four characters of the assessment year are stored, e.g. "2025-26" is
            ' stored as "2025". This must match the Left(txtAY.Text, 4) used in the delete.
            _row.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            ' The stored amounts are the rounded quarter figures, so each summary row holds whole
            ' amounts. For example, paid 1000, deducted 100, deposited 100.
            _row.Item("AmtPaid") = dblTotalTaxPaidQ1
            _row.Item("TaxAmtDeducted") = dblTotalTaxDeductedQ1
            _row.Item("TaxAmtDeposited") = dblTotalTaxDepositedQ1
            ' Each quarter's row takes the receipt number from its own text box, 1 to 4 for Q1 to
            ' Q4.
            _row.Item("ReceiptNo") = txtReceiptNumber1.Text
            ' The delete filter does not include Quarter. All four quarter rows of a certificate
            ' are therefore cleared and rewritten together.
            _row.Item("Quarter") = "Q1"
            ' BookingStatus is set to an empty string rather than left as DBNull.
            _row.Item("BookingStatus") = ""
            ' CertificateNo and FormType must match the delete filter above, or a later run will
            ' not clear these rows.
            _row.Item("CertificateNo") = strCertNo
            _row.Item("FormType") = "16-Corporate"
            ' Rows.Add marks the row as Added, so the table's changes consist only of the new
            ' quarter rows.
            dt.Rows.Add(_row)
        End If

        ' The Q2 row carries the same fields as Q1, with the Q2 figures, the second receipt box
        ' and quarter 'Q2'.
        If dblTotalTaxDeductedQ2 >= 0 Or dblTotalTaxDepositedQ2 >= 0 Or dblTotalTaxPaidQ2 >= 0 Then
            _row = dt.NewRow()
            _row.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            _row.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            _row.Item("AmtPaid") = dblTotalTaxPaidQ2
            _row.Item("TaxAmtDeducted") = dblTotalTaxDeductedQ2
            _row.Item("TaxAmtDeposited") = dblTotalTaxDepositedQ2
            _row.Item("ReceiptNo") = txtReceiptNumber2.Text
            _row.Item("Quarter") = "Q2"
            _row.Item("BookingStatus") = ""
            _row.Item("CertificateNo") = strCertNo
            _row.Item("FormType") = "16-Corporate"
            dt.Rows.Add(_row)
        End If

        ' The Q3 row uses the third receipt box and the Q3 figures. Otherwise it matches the Q1
        ' row field for field.
        If dblTotalTaxDeductedQ3 >= 0 Or dblTotalTaxDepositedQ3 >= 0 Or dblTotalTaxPaidQ3 >= 0 Then
            _row = dt.NewRow()
            _row.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            _row.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            _row.Item("AmtPaid") = dblTotalTaxPaidQ3
            _row.Item("TaxAmtDeducted") = dblTotalTaxDeductedQ3
            _row.Item("TaxAmtDeposited") = dblTotalTaxDepositedQ3
            _row.Item("ReceiptNo") = txtReceiptNumber3.Text
            _row.Item("Quarter") = "Q3"
            _row.Item("BookingStatus") = ""
            _row.Item("CertificateNo") = strCertNo
            _row.Item("FormType") = "16-Corporate"
            dt.Rows.Add(_row)
        End If

        ' The Q4 row is the last one added, so dt normally holds exactly four rows when it is
        ' saved.
        If dblTotalTaxDeductedQ4 >= 0 Or dblTotalTaxDepositedQ4 >= 0 Or dblTotalTaxPaidQ4 >= 0 Then
            _row = dt.NewRow()
            _row.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            _row.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            _row.Item("AmtPaid") = dblTotalTaxPaidQ4
            _row.Item("TaxAmtDeducted") = dblTotalTaxDeductedQ4
            _row.Item("TaxAmtDeposited") = dblTotalTaxDepositedQ4
            _row.Item("ReceiptNo") = txtReceiptNumber4.Text
            _row.Item("Quarter") = "Q4"
            _row.Item("BookingStatus") = ""
            _row.Item("CertificateNo") = strCertNo
            _row.Item("FormType") = "16-Corporate"
            dt.Rows.Add(_row)
        End If

        ' dt holds only the rows added above, all new, since the matching rows were deleted before
        ' it was loaded.
        If Connect.UpdateDataSet(strSummarySQL, dt) = False And blnDeleted Then Connect.RestoreRows(strSummarySQL, dtOld)

' Both the normal path and the error path leave through here. After the save, nothing else runs.
ExitPart:
        Exit Sub
' Any runtime error above lands here. This includes a failed reader, a missing table or column,
' and a failed conversion.
ErrPart:
        ' The caller gets no error signal, only this message. The ByRef totals keep whatever
        ' values they held before the failure.
        MsgBox("Error at frmForm16 : ImportPaymentSummaryComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' If the error happens before the delete has run, blnDeleted is still False and nothing is
        ' restored.
        If blnDeleted Then Connect.RestoreRows(strSummarySQL, dtOld)
        ' Resume ExitPart clears the error state, and the method then returns normally to the
        ' caller.
        Resume ExitPart
    End Sub

#End Region
End Class
