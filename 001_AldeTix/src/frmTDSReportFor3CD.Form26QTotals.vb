' Adds one section's Form 26Q figures, taken from up to four quarterly tables, into running totals
' held in the form's fields. The single method builds a LIKE pattern from the section and an
' optional nature of payment and checks the trimmed section against lst26QSec. For each quarter
' whose return type is set, it runs seven aggregate queries on the shared TaxPro_TDS.cnTPTDS
' connection, one per report column, and adds each result to its double field. Because it only
' ever adds, the caller must zero those fields before a run and can call it once per section to
' build grand totals. Any error is shown, the reader is closed, and the error is raised again.
Imports System.Data.SqlClient
Imports TaxProUpdate.UpdateFunctions
Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns nothing; its results are seven form-level doubles, each updated with +=, never
    ''' assigned. Calling it twice with the same arguments therefore doubles every total, and
    ''' calling it for several sections sums them. strNatureOfPayment may be Nothing or empty, since
    ''' IsNullOrEmpty is tested before it is used. strSection must not be Nothing, because .Trim is
    ''' called on it. A Nothing value makes that call fail, and the failure is routed through the
    ''' handler at L1 like any other error.
    ''' </summary>
    Private Sub GetForm26QTotalAmtDetail(ByVal strSection As String, ByVal strNatureOfPayment As String)
        ' Starts as Nothing so that the cleanup at L0 can tell whether any reader was ever opened
        ' before it calls Close.
        Dim drTDS As SqlDataReader = Nothing
        ' Stays Nothing on success. The handler at L1 fills it, and L0 uses it to decide whether
        ' to raise the error again after cleanup.
        Dim exError As Exception = Nothing
        ' From here on, any runtime error jumps to L1 instead of leaving the Sub. This includes
        ' failures in CheckTableExist, CheckDatabaseConnection, ExecuteReader and the Val
        ' conversions.
        On Error GoTo L1
        ' This first instance is replaced by a new SqlCommand before every query, so no parameters
        ' carry over from one query to the next.
        Dim cmdTDS As New SqlCommand
        Dim daTDS As New SqlDataAdapter
        Dim dtTDS As New DataTable
        ' Rebuilt before each query. With all four quarters active, up to 28 statements run: seven
        ' per quarter.
        Dim strSQLQueryTDS As String
        Dim strSectionCode As String
        ' The section code becomes the LIKE pattern. With section "194C" and nature "X" the
        ' pattern is "194C-X%", which matches only that nature. With no nature the pattern is
        ' "194C", which matches only that stored code, not a longer one such as "194C1".
        If String.IsNullOrEmpty(strNatureOfPayment) = False Then
            ' Any '%' or '_' already inside the section or nature text also acts as a LIKE
            ' wildcard, because the whole string is passed as the pattern.
            strSectionCode = strSection & "-" & strNatureOfPayment & "%"
        Else
            ' The section goes into the pattern exactly as passed, untrimmed. Only the lst26QSec
            ' check below uses the trimmed value.
            strSectionCode = strSection
        End If
        ' If the trimmed section is not in lst26QSec, no query runs, no error is raised, and every
        ' total keeps the value it had on entry.
        If lst26QSec.Contains(strSection.Trim) = True Then
            ' Quarter 1 runs only when its return type is non-empty and the year table exists.
            ' VB's And does not short-circuit, so CheckTableExist is called even when the return
            ' type is empty. All four quarter blocks test the same strYearTable26Q, while each
            ' reads its own strTable26Q table. Example for one quarter with three matching rows:
            ' payment 1000, tax 100, reason 'C', ChallanRowNo 3; payment 400, tax 4, reason 'A',
            ' ChallanRowNo 0; payment 700, tax 0, reason 'B'. The totals rise by 2100 overall,
            ' 1400 in column 4, 1000 in column 5, 100 in column 6, 400 in column 7, 4 in column 8
            ' and 4 not deposited.
            If str26Q1ReturnType <> "" And CheckTableExist(strYearTable26Q) = True Then

                ' This first total has no ReasonForNonDed or TotalTaxDeducted filter, so it counts
                ' every row not marked 'Delete', including rows where nothing was deducted. The
                ' IsNull on UpdationMode matters: without it a NULL mode would make NOT IN unknown
                ' and drop the row. A table name cannot be a SQL parameter, so it is joined into
                ' the text (the quarter's subquery) while the values go in as parameters.
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable26Q1 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode"
                ' Called before each of the seven commands, not once per quarter, so every query
                ' first goes through the program's connection check on TaxPro_TDS.cnTPTDS.
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                ' The assessee comes from the label's current text. Whatever number the form shows
                ' at call time picks the rows, so the label must be filled before this runs.
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                ' Only rows whose ReturnType equals this quarter's return type count, even if the
                ' table holds rows for other return types.
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                ' An aggregate with no GROUP BY always yields exactly one row, even when nothing
                ' matches. Sum over no rows is NULL, which the IsNull in the query turns into 0,
                ' so the Read below succeeds and adds 0.
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Val turns the database value into a Double before it is added. Each
                    ' quarter's figure is added onto what earlier quarters and earlier sections
                    ' already left in the field.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(drTDS.Item("TotalAmtPaymentOrReceipt"))
                End If
                ' The reader must be closed before the next ExecuteReader. A connection allows one
                ' open reader at a time unless multiple active result sets are enabled, and a
                ' second one would fail and jump to L1.
                drTDS.Close()
                ' Only the reference is dropped here; the next query builds its own command on the
                ' same connection.
                cmdTDS = Nothing

                'Total Amt On Which Tax Required To Be Deducted Out Of 4
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable26Q1 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Together with the queries below, this keeps column 4 equal to column 5 plus
                    ' column 7 for every quarter. Each row in column 4 has a reason starting with
                    ' 'A' and lands in column 7, or starts with another allowed letter and lands
                    ' in column 5.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(drTDS.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Total Amt On Which Tax Deducted At Specified Rate Out Of 5
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable26Q1 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                ' The query above leaves out 'A' rows as well as 'B' rows. So 'A' rows go only to
                ' columns 7 and 8, and 'B' rows are in neither column 4 nor this column.
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' In the three-row example above, only the 1000 row passes, so this adds 1000.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(drTDS.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                drTDS.Close()
                cmdTDS = Nothing


                'Amount Of Tax Deducted Out Of 6
                strSQLQueryTDS = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable26Q1 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' In the example above this adds 100, the tax of the only row in column 5.
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(drTDS.Item("AmtOfTaxDeductedOutOf6"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Total Amt On Which Tax Deducted Less Than Specified Rate Out Of 7
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable26Q1 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' In the example above the 400 row with reason 'A' adds 400 here.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(drTDS.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7").ToString)
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Amount Of Tax Deducted On 8
                strSQLQueryTDS = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable26Q1 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' In the example above this adds 4, the tax of the 400 row.
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(drTDS.Item("AmtOfTaxDeductedOn8"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Amount Of Tax Deduction Not Deposited To Central Govt Out Of 6 And 8
                strSQLQueryTDS = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable26Q1 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" & " And SectionCode Like @SectionCode" & " And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' In the example above only the 400 row has ChallanRowNo 0 and tax above zero,
                    ' so 4 is added.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(drTDS.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                drTDS.Close()
                cmdTDS = Nothing
            End If

            ' Quarter 2 repeats the seven queries of quarter 1 against strTable26Q2 with
            ' str26Q2ReturnType. It runs regardless of whether quarter 1 ran, and its sums are
            ' added on top of quarter 1's.
            If str26Q2ReturnType <> "" And CheckTableExist(strYearTable26Q) = True Then

                ' Payment total with no reason or tax filter, as in quarter 1. If quarter 1 added
                ' 2100 and quarter 2 matches 900, the field ends at 3000 above its starting value.
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable26Q2 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                ' Quarter 1 closed its last reader before this block opens a new one on the same
                ' connection.
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(drTDS.Item("TotalAmtPaymentOrReceipt"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Total Amt On Which Tax Required To Be Deducted Out Of 4
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable26Q2 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                ' Quarter 2's connection check, repeated before each of its queries just as in
                ' quarter 1.
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 4 for quarter 2, using the same letters and the same tax above zero
                    ' rule as quarter 1.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(drTDS.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Total Amt On Which Tax Deducted At Specified Rate Out Of 5
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable26Q2 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                ' Column 5 for quarter 2, which excludes 'A' rows in addition to column 4's
                ' letters.
                If drTDS.Read = True Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(drTDS.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                drTDS.Close()
                cmdTDS = Nothing


                'Amount Of Tax Deducted Out Of 6
                strSQLQueryTDS = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable26Q2 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 6 for quarter 2: the tax on the rows counted in column 5 just above.
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(drTDS.Item("AmtOfTaxDeductedOutOf6"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Total Amt On Which Tax Deducted Less Than Specified Rate Out Of 7
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable26Q2 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 7 for quarter 2: reason starting with 'A' and tax above zero.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(drTDS.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Amount Of Tax Deducted On 8
                strSQLQueryTDS = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable26Q2 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 8 for quarter 2: the tax on column 7's rows.
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(drTDS.Item("AmtOfTaxDeductedOn8"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Amount Of Tax Deduction Not Deposited To Central Govt Out Of 6 And 8
                strSQLQueryTDS = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable26Q2 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" & " And SectionCode Like @SectionCode" & " And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(drTDS.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                drTDS.Close()
                cmdTDS = Nothing
            End If

            ' Quarter 3 repeats the same seven queries against strTable26Q3, filtered by
            ' str26Q3ReturnType. It is skipped on its own when that return type is empty, without
            ' affecting quarters 1, 2 or 4.
            If str26Q3ReturnType <> "" And CheckTableExist(strYearTable26Q) = True Then

                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable26Q3 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Quarter 3's payment total adds onto whatever quarters 1 and 2 left in the
                    ' field.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(drTDS.Item("TotalAmtPaymentOrReceipt"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Total Amt On Which Tax Required To Be Deducted Out Of 4
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable26Q3 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 4 for quarter 3, with the same exclusions as the earlier quarters.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(drTDS.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Total Amt On Which Tax Deducted At Specified Rate Out Of 5
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable26Q3 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 5 for quarter 3.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(drTDS.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                drTDS.Close()
                cmdTDS = Nothing


                'Amount Of Tax Deducted Out Of 6
                strSQLQueryTDS = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable26Q3 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 6 for quarter 3, on the same rows as column 5.
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(drTDS.Item("AmtOfTaxDeductedOutOf6"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Total Amt On Which Tax Deducted Less Than Specified Rate Out Of 7
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable26Q3 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 7 for quarter 3.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(drTDS.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Amount Of Tax Deducted On 8
                strSQLQueryTDS = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable26Q3 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 8 for quarter 3, on the same rows as column 7.
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(drTDS.Item("AmtOfTaxDeductedOn8"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Amount Of Tax Deduction Not Deposited To Central Govt Out Of 6 And 8
                strSQLQueryTDS = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable26Q3 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" & " And SectionCode Like @SectionCode" & " And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Not-deposited total for quarter 3.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(drTDS.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                drTDS.Close()
                cmdTDS = Nothing
            End If

            ' Quarter 4 repeats the queries against strTable26Q4 with str26Q4ReturnType. It is the
            ' last block, so its totals are final once this Sub returns normally.
            If str26Q4ReturnType <> "" And CheckTableExist(strYearTable26Q) = True Then

                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable26Q4 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Quarter 4's payment total completes the sum over all quarters whose return
                    ' type was set.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(drTDS.Item("TotalAmtPaymentOrReceipt"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Total Amt On Which Tax Required To Be Deducted Out Of 4
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable26Q4 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete')" & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 4 for quarter 4.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(drTDS.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Total Amt On Which Tax Deducted At Specified Rate Out Of 5
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable26Q4 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 5 for quarter 4.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(drTDS.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                drTDS.Close()
                cmdTDS = Nothing


                'Amount Of Tax Deducted Out Of 6
                strSQLQueryTDS = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable26Q4 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 6 for quarter 4.
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(drTDS.Item("AmtOfTaxDeductedOutOf6"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Total Amt On Which Tax Deducted Less Than Specified Rate Out Of 7
                strSQLQueryTDS = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable26Q4 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 7 for quarter 4.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(drTDS.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Amount Of Tax Deducted On 8
                strSQLQueryTDS = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable26Q4 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @SectionCode" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Column 8 for quarter 4.
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(drTDS.Item("AmtOfTaxDeductedOn8"))
                End If
                drTDS.Close()
                cmdTDS = Nothing

                'Amount Of Tax Deduction Not Deposited To Central Govt Out Of 6 And 8
                strSQLQueryTDS = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable26Q4 + " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" & " And SectionCode Like @SectionCode" & " And Isnull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmdTDS = New SqlCommand(strSQLQueryTDS, TaxPro_TDS.cnTPTDS)
                cmdTDS.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdTDS.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmdTDS.Parameters.AddWithValue("@SectionCode", strSectionCode)
                drTDS = cmdTDS.ExecuteReader
                If drTDS.Read = True Then
                    ' Not-deposited total for quarter 4; after this every active quarter has
                    ' contributed all seven figures.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(drTDS.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                drTDS.Close()
                cmdTDS = Nothing
            End If

        End If
' Reached by falling through after the quarter blocks on success, or through Resume L0 from the
' handler after an error.
L0:
        ' drTDS is not Nothing once any query has run. On success it already holds a closed
        ' reader; after an error it may hold one that is still open and must be closed before the
        ' connection is used again.
        If Not drTDS Is Nothing Then
            cmdTDS = Nothing
            drTDS.Close()
        End If
        cmdTDS = Nothing
        ' Only an error caught at L1 sets exError, so a normal run passes straight to Exit Sub.
        If exError IsNot Nothing Then
            ' After Resume L0 the handler at L1 is active again. Turning it off first lets the
            ' Throw leave the Sub instead of jumping back into L1 and looping.
            On Error GoTo 0
            Throw exError
        End If
        ' Keeps the normal path from running into the handler code below.
        Exit Sub
' Any failure is shown in a message box, kept, and raised again to the caller once the cleanup at
' L0 has run, so the caller does not take the totals as complete. The totals keep whatever
' quarters and columns were added before the error.
L1:
        ' The message shows the error text before the exception is raised again, so the user sees
        ' it even if the caller handles it quietly.
        MsgBox("Error at frmTDSReportFor3CD : GetForm26QTotalAmtDetail " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' The exception must be captured here, because Resume clears the Err object and the
        ' details would be lost by the time L0 runs.
        exError = Err.GetException()
        ' Leaves the handler and continues at L0, so the reader is closed on the error path too,
        ' before the captured exception is thrown.
        Resume L0
    End Sub
End Class
