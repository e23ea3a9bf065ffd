' Adds one section's Form 24Q figures from the four quarterly tables into seven form-level totals.
' These are the same fields that GenerateTDSReportFromComputation zeroes for each summary row and
' then rounds and writes. For each quarter whose return type is set, seven Sum queries run against
' strTable24Q1 to strTable24Q4, one query per total, filtered by assessee, that quarter's return
' type and the section. One call therefore issues at most 28 queries. They run one after another
' on cnTPTDSMySql, and each reader is closed before the next command starts. Nothing is added
' unless the trimmed section is in lst24QSec, and each quarter also needs a non-empty return-type
' string and an existing strYearTable24Q.
Imports MySql.Data.MySqlClient
Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one section's Form 24Q figures from up to four quarterly tables into the form-level
    ''' totals. It only adds and never resets them, so the caller must zero the totals before the
    ''' first section. Calling it twice for the same section counts that section twice.
    ''' </summary>
    Private Sub GetForm24QTotalAmtDetail(strSection As String)
        ' Stays unassigned until the first ExecuteReader. It is still Nothing at ExitHandler when
        ' the section is not listed or no quarter block runs, and the Nothing check there relies
        ' on that.
        Dim dtrOffice As MySqlDataReader
        ' Any failure jumps to L1, shows a message and leaves through ExitHandler. Whatever
        ' earlier queries already added to the totals stays added, so a failed run leaves partial
        ' totals.
        On Error GoTo L1
        ' Reused for all the Sum statements. Each assignment replaces the whole text, so no filter
        ' carries over from one query to the next.
        Dim strSQL As String
        Dim CMD As New MySqlCommand
        Dim dtaOffice As New MySqlDataAdapter
        Dim dtbDetail As New DataTable

        ' Sections not in lst24QSec add nothing. The trimmed value is used for this check, but the
        ' queries below bind strSection exactly as passed.
        If lst24QSec.Contains(strSection.Trim) = True Then
            Dim strChallanNo As String
            Dim strBSRCode As String

            ' A quarter is skipped when it has no return type or its table does not exist. Missing
            ' quarters add nothing and raise no error. All four quarter blocks below repeat the
            ' same seven queries, so a change to one filter must be made in all four.
            If str24Q1ReturnType <> "" And CheckTableExist(strYearTable24Q) = True Then
                ' Total paid takes every non-deleted row of the section, whatever its Reason or
                ' tax amount. IfNull keeps rows with a NULL UpdationMode, which a bare Not IN
                ' would drop.
                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete')" _
                         & " And SectionCode = @SectionCode"

                ' Called before each command is built on cnTPTDSMySql, once per query, so every
                ' one of the up to 28 queries goes through it.
                Call CheckDatabaseConnection()
                ' The table name is joined into the SQL text because identifiers cannot be bound
                ' as parameters. Only the values go in as parameters.
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                ' The assessee number is bound as the label's text, so the parameter is a string
                ' whatever the column type. Every query in this method binds it the same way.
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                ' Only rows stored under the first quarter's return type count. Rows of any other
                ' return type in the same table add nothing, even for the same assessee and
                ' section.
                CMD.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                ' Each reader returns one row with one column named by the alias in the Select.
                ' The line below reads the value back under that same alias.
                dtrOffice = CMD.ExecuteReader
                ' A Sum with no Group By always returns exactly one row. IfNull turns the NULL sum
                ' of an empty match into 0, so Val never sees DBNull.
                If dtrOffice.Read Then
                    ' Val turns the sum into a number, and the result is added to the running
                    ' total, not assigned. Example: if the total already holds 5000 and this
                    ' quarter's paid rows sum to 1200.50, it becomes 6200.50.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(dtrOffice("TotalAmtPaymentOrReceipt"))
                End If
                ' The reader must be closed before the next command runs on the same connection,
                ' because Connector/NET allows only one open reader per connection.
                dtrOffice.Close()
                ' Setting the variable to Nothing only drops the reference. It does not dispose
                ' the command.
                CMD = Nothing

                ' Amount on which tax was required to be deducted: rows whose Reason starts with
                ' none of B, T, Y, S, Z or R, and whose tax deducted is above zero. A row with a
                ' NULL Reason makes Left() NULL, so Not IN is not true and the row falls out of
                ' this query and the four after it.
                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTDSDeducted,0) > 0"

                Call CheckDatabaseConnection()
                ' A new command is made for each query, so its three parameters are added to an
                ' empty collection each time, with no earlier parameters to clash with.
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                ' A row with Reason 'B' and tax 300 counts in the paid total above but not here. A
                ' row with an empty Reason and tax 100 counts here, because Left('',1) is '' and
                ' '' is not in the list.
                If dtrOffice.Read Then
                    ' The > 0 test drops rows with zero or negative TotalTDSDeducted, so a payment
                    ' with no deduction stays in the paid total only.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(dtrOffice("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                ' Amount at the specified rate uses the same filter as above, but also excludes
                ' 'A'. Together with the 'A'-only query below, it splits the previous total in
                ' two. Example: non-deleted rows with Reason 'A' paying 1000 with tax 50, and
                ' another Reason paying 2000 with tax 200. These give 3000 required, 2000 at the
                ' specified rate, and 1000 below it.
                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTDSDeducted,0) > 0"

                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                ' In each quarter, the column 4 sum equals the column 5 sum plus the column 7 sum.
                ' 'A' is the only letter this list adds, and the lower-rate query takes exactly
                ' the 'A' rows under the same other filters.
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Example: a row with Reason 'C' paying 4000 with tax 400 adds 4000 here. A
                    ' row with Reason 'A' paying 1000 with tax 20 adds nothing here and adds 1000
                    ' to column 7 instead.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(dtrOffice("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dtrOffice.Close()
                CMD = Nothing


                ' Tax is summed over exactly the rows counted in the specified-rate amount. Both
                ' Reason lists must stay identical. In the example above this gives 200.
                strSQL = "Select IfNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' The amount and tax totals come from the same rows. A row with tax but a NULL
                    ' AmountPaid still adds its tax here, while Sum skips its amount in column 5.
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(dtrOffice("AmtOfTaxDeductedOutOf6"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                ' Amount at a lower rate takes only rows whose Reason starts with 'A'. Rows with
                ' zero or no tax deducted are left out, as in the queries above.
                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) = 'A' And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Only the first character is tested, so Reasons 'A' and 'AB' both count here.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(dtrOffice("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                ' Tax on the lower-rate rows uses the same filter as the amount above it. In the
                ' example this gives 50.
                strSQL = "Select IfNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) = 'A' And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Example: 'A' rows paying 1000 with tax 20 and 500 with tax 10 add 1500 to
                    ' column 7 above and 30 here.
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(dtrOffice("AmtOfTaxDeductedOn8"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                ' Tax not deposited has no Reason filter, so it can include rows left out of the
                ' two tax totals above. Only rows with ChallanNo equal to 0 count; a NULL
                ' ChallanNo does not match = 0.
                strSQL = "Select IfNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') And ChallanNo = 0" _
                         & " And SectionCode = @SectionCode" _
                         & " And IfNull(TotalTDSDeducted,0) > 0"
                ' Of the seven queries in a quarter, only this one tests ChallanNo. A change to
                ' that column's meaning affects this total alone.
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Example: a row with Reason 'B', tax 300 and ChallanNo 0 adds 300 here,
                    ' although it appears in neither column 6 nor column 8.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(dtrOffice("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dtrOffice.Close()
                CMD = Nothing
            End If

            ' Second quarter. The queries are the same as the first quarter's, run against
            ' strTable24Q2 with str24Q2ReturnType.
            If str24Q2ReturnType <> "" And CheckTableExist(strYearTable24Q) = True Then
                ' The guard above tests strYearTable24Q, the same table all four quarters check.
                ' strTable24Q2, which this block queries, is not itself checked.
                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                ' Every command in this block binds str24Q2ReturnType, the same string the guard
                ' tested, so a second-quarter row counts only under that return type.
                CMD.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Adds on top of what the first quarter left. Example: 1200 from the first
                    ' quarter plus 800 from this one leaves 2000 in the total.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(dtrOffice("TotalAmtPaymentOrReceipt"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Example: a second-quarter row with Reason 'T' and tax 50 counted in the paid
                    ' total above, but adds nothing here or to any later Reason-filtered total.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(dtrOffice("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Second-quarter column 5 takes rows whose Reason starts with neither 'A' nor
                    ' any letter excluded from column 4, and whose tax is above zero.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(dtrOffice("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTDSDeducted,0) > 0"

                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Example: second-quarter rows paying 3000 with tax 300 and 2000 with tax 100,
                    ' both with Reason 'C', add 5000 to column 5 above and 400 here.
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(dtrOffice("AmtOfTaxDeductedOutOf6"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) = 'A' And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Example: a second-quarter 'A' row paying 700 with tax 14 adds 700 here and
                    ' 14 to column 8 just below.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(dtrOffice("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) = 'A' And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Only rows already counted in the lower-rate amount above add their tax here,
                    ' so this quarter's column 8 tracks its column 7 row for row.
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(dtrOffice("AmtOfTaxDeductedOn8"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') And ChallanNo = 0" _
                         & " And SectionCode = @SectionCode" _
                         & " And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' There is no Reason test here, as in the first quarter. A second-quarter row
                    ' with ChallanNo 0 and tax 60 adds 60 whatever its Reason.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(dtrOffice("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dtrOffice.Close()
                CMD = Nothing
            End If

            ' Third quarter. The queries are the same as the first quarter's, run against
            ' strTable24Q3 with str24Q3ReturnType.
            If str24Q3ReturnType <> "" And CheckTableExist(strYearTable24Q) = True Then
                ' An empty third-quarter return type skips all seven queries below, while the
                ' other quarters still add their figures.
                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' After this line the total holds the sums of every quarter so far whose block
                    ' ran. A skipped quarter adds nothing at all; no query runs for it.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(dtrOffice("TotalAmtPaymentOrReceipt"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Example: third-quarter rows with Reason 'C' paying 600 with tax 60 and
                    ' Reason 'S' paying 400 with tax 40 add 1000 to the paid total but only 600
                    ' here, because 'S' is excluded.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(dtrOffice("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTDSDeducted,0) > 0"

                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' The 'C' row of 600 from that example also lands here, since 'C' is outside
                    ' both lists. Column 7 gets nothing from it.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(dtrOffice("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' The same 'C' row adds its 60 of tax here. The 'S' row's 40 is excluded, as
                    ' it was from the amount.
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(dtrOffice("AmtOfTaxDeductedOutOf6"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) = 'A' And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' That example has no 'A' rows, so Val reads 0 and the total is unchanged.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(dtrOffice("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) = 'A' And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(dtrOffice("AmtOfTaxDeductedOn8"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') And ChallanNo = 0" _
                         & " And SectionCode = @SectionCode" _
                         & " And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' If the 'S' row from that example had ChallanNo 0, its 40 would be added
                    ' here, even though column 6 left it out.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(dtrOffice("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dtrOffice.Close()
                CMD = Nothing
            End If

            ' Fourth quarter. The queries are the same as the first quarter's, run against
            ' strTable24Q4 with str24Q4ReturnType.
            If str24Q4ReturnType <> "" And CheckTableExist(strYearTable24Q) = True Then
                ' After this last quarter block, the seven totals hold this call's additions from
                ' every quarter that ran, on top of whatever they held before the call.
                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' The fourth quarter's paid sum again takes every non-deleted row of the
                    ' section for str24Q4ReturnType, with no Reason or tax filter.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(dtrOffice("TotalAmtPaymentOrReceipt"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Each quarter's column 4 sum is added separately. Example: quarters giving
                    ' 1000, 0, 2500 and 500 leave 4000 added to this total.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(dtrOffice("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTDSDeducted,0) > 0"

                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Since column 5 plus column 7 equals column 4 in each quarter, the same holds
                    ' for this call's combined additions after all four blocks.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(dtrOffice("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Each tax total is summed inside MySQL, so every query returns one row
                    ' however many detail rows match.
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(dtrOffice("AmtOfTaxDeductedOutOf6"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) = 'A' And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Example: a fourth-quarter 'A' row paying 2500 with tax 50 adds 2500 here. It
                    ' is not counted in column 5 above.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(dtrOffice("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                         & " And SectionCode = @SectionCode" _
                         & " And Left(Reason,1) = 'A' And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' Continuing that example, this adds 50 to column 8.
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(dtrOffice("AmtOfTaxDeductedOn8"))
                End If
                dtrOffice.Close()
                CMD = Nothing

                strSQL = "Select IfNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                         & " And IfNull(UpdationMode,'') Not IN ('Delete') And ChallanNo = 0" _
                         & " And SectionCode = @SectionCode" _
                         & " And IfNull(TotalTDSDeducted,0) > 0"
                Call CheckDatabaseConnection()
                CMD = New MySqlCommand(strSQL, cnTPTDSMySql)
                CMD.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                CMD.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                CMD.Parameters.AddWithValue("@SectionCode", strSection)
                dtrOffice = CMD.ExecuteReader
                If dtrOffice.Read Then
                    ' This is the last addition. From here on the method only cleans up, and the
                    ' caller reads the seven totals as they now stand.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(dtrOffice("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dtrOffice.Close()
                CMD = Nothing
            End If
        End If

' Reached both after normal completion and after an error. The reader is closed here in case a
' failure left it open.
ExitHandler:
        ' dtrOffice is still Nothing when no query ran, so this guard keeps Close from being
        ' called on Nothing.
        If Not dtrOffice Is Nothing Then
            CMD = Nothing
            ' On the normal path this reader was already closed after the last query. On the error
            ' path it may still be open if the failure came between ExecuteReader and Close.
            dtrOffice.Close()
        End If
        ' Clears the command reference on every exit path, including when the guard above is
        ' false.
        CMD = Nothing
        ' Exit Sub keeps the normal path from running on into the error handler below.
        Exit Sub
L1:
        ' The message names this method so the failing step can be found. It is shown as
        ' information and does not stop the form.
        MsgBox("Error at frmTDSReportFor3CD : GetForm24QTotalAmtDetail " & vbCrLf & Err.Description, vbInformation)
        ' Resume, unlike GoTo, clears the error state before control returns to ExitHandler, so
        ' the cleanup there runs as ordinary code.
        Resume ExitHandler
    End Sub

End Class
