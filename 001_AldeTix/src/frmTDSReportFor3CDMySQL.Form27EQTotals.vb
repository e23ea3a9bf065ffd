' Sums one section's 27EQ figures from up to four quarterly MySQL tables into seven running Double
' totals kept on the form. From a section and an optional nature of payment the method builds a
' collection code and checks the section against lst27EQSec. It then visits quarters one to four
' in order. Each quarter with a non-empty return type runs seven single-row aggregate queries on
' the shared connection cnTPTDSMySql, all filtered by the same assessee, return type and code.
' Each quarter's sums are added in place, and any runtime error ends in a message box and the
' common cleanup instead of reaching the caller.
Imports MySql.Data.MySqlClient
Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form
#Region "Private Sub"

    ''' <summary>
    ''' Adds one section's figures from the four quarterly 27EQ tables into the form-level dbl
    ''' totals. It never resets them, so the caller must clear them first. Calling it for several
    ''' sections adds all of them into the same totals. lblAssesseeNo.Text selects the assessee, so
    ''' it must be filled before this runs.
    ''' </summary>
    Private Sub GetForm27EQTotalAmtDetail(ByVal strSection As String, ByVal strNatureOfPayment As String)
        ' This stays Nothing until the first query runs, and the cleanup after Label depends on
        ' that.
        Dim objRead As MySqlDataReader

        ' Any failure jumps to ErrHandler. Totals already added by earlier queries in this call
        ' stay added, so the result after an error can be partial.
        On Error GoTo ErrHandler

        ' objCmd is replaced by a new command for every query and set to Nothing afterwards, so
        ' parameters added for one query are never carried into the next one, where a repeated
        ' AddWithValue of the same name would add a duplicate.
        Dim objCmd As New MySqlCommand
        Dim objAdp As New MySqlDataAdapter
        Dim dtTable As New DataTable
        ' strSQL is rebuilt before each query. Only the table name is concatenated into the text,
        ' because SQL parameters can carry values but not identifiers, so assessee, return type
        ' and code always go in as parameters.
        Dim strSQL As String
        ' Built once and shared by all of the up to 28 queries (four quarters of seven), so every
        ' column of every quarter filters on the same code.
        Dim strCollectionCode As String

        ' For example, section "ABC" with nature "1" gives "ABC-1". An empty or Nothing nature
        ' gives "ABC" alone.
        If Not String.IsNullOrEmpty(strNatureOfPayment) Then
            ' strSection goes into the code untrimmed while only the list check below trims it, so
            ' spaces around a listed section pass that check and then become part of the pattern
            ' the SQL matches.
            strCollectionCode = strSection & "-" & strNatureOfPayment
        Else
            ' If strSection is Nothing, either branch still runs without error, but the Trim in
            ' the list check then raises an error that On Error sends to ErrHandler before any
            ' total is touched.
            strCollectionCode = strSection
        End If

        ' Only sections listed in lst27EQSec are read. Any other section leaves every total
        ' unchanged, and the lookup uses the trimmed section.
        If lst27EQSec.Contains(strSection.Trim) Then
            ' A quarter is read only when its return type is set and its table exists. VB's And
            ' evaluates both sides, so CheckTableExist is called even when the return type is
            ' empty.
            If str27EQ1ReturnType <> "" And CheckTableExist(strYearTable27EQ) Then

                ' The receipt total takes every non-deleted row of the code, whatever its reason
                ' or tax. IfNull on UpdationMode keeps rows whose mode is NULL, because NULL Not
                ' IN ('Delete') yields NULL and would drop them. LIKE makes this a prefix match:
                ' "ABC-1" also matches "ABC-10", and a % or _ inside the code acts as a wildcard.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')"
                ' CheckDatabaseConnection is called before every query rather than once per
                ' method, so each command is created on cnTPTDSMySql right after that call.
                Call CheckDatabaseConnection()
                ' The command is bound to the form-level connection cnTPTDSMySql, and this method
                ' makes no Open or Close call on it itself.
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                ' The assessee comes from lblAssesseeNo.Text, and AddWithValue takes the parameter
                ' type from the .NET value, so AssesseeNo is compared with a string.
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                ' VB treats a Nothing string as equal to "" in the <> test of the enclosing If, so
                ' a quarter whose return type is Nothing is skipped just like an empty one, and
                ' inside this block the parameter is never empty.
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ1ReturnType)
                ' The code is sent as plain text, and the trailing % is added on the server by
                ' CONCAT, so the parameter itself holds no wildcard.
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                ' An aggregate without GROUP BY always returns exactly one row. IfNull turns the
                ' NULL sum of an empty set into 0, so Read succeeds and Val gets a number even
                ' when nothing matches.
                objRead = objCmd.ExecuteReader
                ' The aggregate yields one row, so Read returns True here. If it ever returned
                ' False, this total would simply get nothing from this query.
                If (objRead.Read()) Then
                    ' Val converts the returned sum to a Double, and += keeps a running total
                    ' across quarters and calls: a total of 250 before this call and a quarter sum
                    ' of 1800 leaves 2050.
                    dblTotalAmtPaymentOrReceipt += Val(objRead.Item("TotalAmtPaymentOrReceipt"))
                End If
                ' The reader must be closed before the next command runs, because a Connector/NET
                ' connection allows only one open reader at a time.
                objRead.Close()
                ' objRead still refers to the closed reader after this, so once any query has run,
                ' the cleanup at Label sees a non-Nothing reader.
                objCmd = Nothing

                ' Column 4 excludes reasons B, T, Y, S, Z and R but keeps A, so it equals column 5
                ' plus column 7. This query and the later column queries count only rows with tax
                ' collected above zero. A NULL ReasonForNonDed makes Left(...) NULL, which drops
                ' the row here even though it stays in the receipt total. An empty reason is kept.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTaxCollected,0) > 0"
                ' Each column query repeats the base filter of the receipt query and adds its own
                ' condition. The same SQL text is repeated in all four quarter blocks, so a change
                ' to any filter has to be made in each of them.
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ1ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Rows with zero, negative or NULL tax drop out of this total even when their
                    ' reason is allowed: a row of 400 with no reason and tax 0 adds 400 to the
                    ' receipt total and nothing here.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(objRead.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                objRead.Close()
                objCmd = Nothing

                ' Column 5 also drops reason A, so the rows of column 4 split into the non-A part
                ' here and the A part in column 7. Column 6 must keep this exact filter so that
                ' its tax matches these amounts.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxCollected,0) > 0"
                ' Column 5 drops A but not B, while column 4 drops B but not A. So a row of 200
                ' with reason B and tax 4 raises column 5 by 200 and column 6 by 4 but leaves
                ' column 4 unchanged. Only the first character of the reason is compared, so "A1"
                ' counts as A.
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ1ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' The two filters overlap except for reasons A and B, so rows with any other
                    ' allowed reason, or an empty one, are counted in both column 4 and column 5.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(objRead.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                objRead.Close()
                objCmd = Nothing

                ' Same rows as column 5, but this sums TotalTaxCollected instead of
                ' AmountOfPayment.
                strSQL = "Select IfNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOutOf6 From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ1ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Every row counted here has tax above zero, so this total rises whenever
                    ' column 5 picks up any row, even one whose AmountOfPayment is zero.
                    dblAmtOfTaxDeductedOutOf6 += Val(objRead.Item("AmtOfTaxDeductedOutOf6"))
                End If
                objRead.Close()
                objCmd = Nothing

                ' Only reason A rows are taken. For example, a quarter with rows of 1000 (no
                ' reason, tax 10), 500 (reason A, tax 2) and 300 (reason B, tax 0) gives receipts
                ' 1800, column 4 1500, column 5 1000, column 6 10, column 7 500 and column 8 2.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxCollected,0) > 0"
                ' The test is on the first character only, so reasons "A" and "A9" both count
                ' here. A reason-A row with tax 0 is left out here but still counted in the
                ' receipt total.
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ1ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' A NULL reason fails = 'A' just as it fails Not IN. Such a row with tax above
                    ' zero can therefore be counted only in the receipt total and, when its
                    ' ChallanRowNo is 0, in the last query of the quarter.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(objRead.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                objRead.Close()
                objCmd = Nothing

                ' Same rows as column 7, but this sums the tax instead of the amount.
                strSQL = "Select IfNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOn8 From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ1ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Columns 7 and 8 share one WHERE text, so this tax always belongs to the same
                    ' rows whose amounts went into column 7 just before.
                    dblAmtOfTaxDeductedOn8 += Val(objRead.Item("AmtOfTaxDeductedOn8"))
                End If
                objRead.Close()
                objCmd = Nothing

                ' This sums tax on rows with ChallanRowNo = 0 and has no ReasonForNonDed filter,
                ' so rows of any reason with tax above zero count. A NULL ChallanRowNo fails "= 0"
                ' and is not counted.
                strSQL = "Select IfNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete')" & " And ChallanRowNo = 0" & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ1ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' In the example of the receipt query, if the 1000 row (tax 10) and the 500
                    ' reason-A row (tax 2) both had ChallanRowNo 0, this adds 12. The 300 reason-B
                    ' row adds nothing because its tax is 0, not because of its reason.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(objRead.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                objRead.Close()
                objCmd = Nothing
            End If

            ' Second quarter: the same seven queries run against strTable27EQ2 with its own return
            ' type, adding into the same totals.
            If str27EQ2ReturnType <> "" And CheckTableExist(strYearTable27EQ) Then

                ' Only the table name changes from the first-quarter text. The filters and
                ' parameter names are the same, so the same code and assessee select rows here.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                ' The second quarter passes its own return type, so a row is counted only when its
                ' ReturnType matches str27EQ2ReturnType, even inside strTable27EQ2.
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ2ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' The quarters share one total: if the first quarter added 1800 and this query
                    ' returns 700, the receipt total has grown by 2500 during this call.
                    dblTotalAmtPaymentOrReceipt += Val(objRead.Item("TotalAmtPaymentOrReceipt"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ2ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Added into the same column 4 total as the first quarter, so the form value
                    ' is the sum over every enabled quarter, not the figure of the last one.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(objRead.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ2ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' The reason-B difference between columns 4 and 5 applies again here, per
                    ' quarter, and adds up across quarters.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(objRead.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOutOf6 From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ2ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' The second quarter's column 6 tax is added to whatever the first quarter and
                    ' earlier calls left in dblAmtOfTaxDeductedOutOf6.
                    dblAmtOfTaxDeductedOutOf6 += Val(objRead.Item("AmtOfTaxDeductedOutOf6"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ2ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' As in the first quarter, only rows whose reason starts with A and whose tax
                    ' is above zero reach column 7.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(objRead.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOn8 From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ2ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Column 8 keeps the same rows as column 7 in this quarter, summing
                    ' TotalTaxCollected.
                    dblAmtOfTaxDeductedOn8 += Val(objRead.Item("AmtOfTaxDeductedOn8"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete')" & " And ChallanRowNo = 0" & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ2ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Rows counted here can also be counted in column 6 or column 8 of this
                    ' quarter, because this query has no reason filter.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(objRead.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                objRead.Close()
                objCmd = Nothing
            End If

            ' Third quarter: the same seven queries run against strTable27EQ3, adding into the
            ' same totals.
            If str27EQ3ReturnType <> "" And CheckTableExist(strYearTable27EQ) Then

                ' The third-quarter text differs from the others only in strTable27EQ3. An error
                ' from here on leaves the first two quarters' sums already added.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                ' str27EQ3ReturnType is passed as the return type, so this quarter selects only
                ' rows carrying its own return type.
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ3ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Adds the third quarter's receipts to the running total. Nothing here resets
                    ' a value carried in from the earlier quarters.
                    dblTotalAmtPaymentOrReceipt += Val(objRead.Item("TotalAmtPaymentOrReceipt"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ3ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' The column 4 rule is the same as in the other quarters: reason not B, T, Y,
                    ' S, Z or R, and tax above zero.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(objRead.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ3ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Column 5 for the third quarter, with A excluded and B allowed, just as in
                    ' the earlier quarters.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(objRead.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOutOf6 From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ3ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Tax on the column 5 rows of this quarter, added into the shared column 6
                    ' total.
                    dblAmtOfTaxDeductedOutOf6 += Val(objRead.Item("AmtOfTaxDeductedOutOf6"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ3ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Column 7 for the third quarter: reason starting with A and tax above zero.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(objRead.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOn8 From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ3ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Tax on the same reason-A rows, added into the shared column 8 total.
                    dblAmtOfTaxDeductedOn8 += Val(objRead.Item("AmtOfTaxDeductedOn8"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete')" & " And ChallanRowNo = 0" & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ3ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Tax on this quarter's rows with ChallanRowNo = 0, whatever their reason.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(objRead.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                objRead.Close()
                objCmd = Nothing
            End If

            ' Fourth quarter: the same seven queries run against strTable27EQ4, adding into the
            ' same totals.
            If str27EQ4ReturnType <> "" And CheckTableExist(strYearTable27EQ) Then

                ' The fourth quarter runs last. When it finishes without error, each total holds
                ' the sum over all enabled quarters for this section, plus whatever the caller had
                ' before.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                ' str27EQ4ReturnType decides which rows of strTable27EQ4 belong to this quarter.
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ4ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Last addition to the receipt total in this call; with several sections, the
                    ' next call continues from here.
                    dblTotalAmtPaymentOrReceipt += Val(objRead.Item("TotalAmtPaymentOrReceipt"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ4ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Column 4 for the fourth quarter, with the same reason and tax rules as
                    ' before.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(objRead.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ4ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Column 5 for the fourth quarter; a reason-B row with tax above zero is again
                    ' counted here and not in column 4.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(objRead.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOutOf6 From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ4ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Fourth-quarter tax on the column 5 rows, added into column 6.
                    dblAmtOfTaxDeductedOutOf6 += Val(objRead.Item("AmtOfTaxDeductedOutOf6"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ4ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Fourth-quarter amounts for rows whose reason starts with A, added into
                    ' column 7.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(objRead.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOn8 From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ4ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Fourth-quarter tax on those reason-A rows, added into column 8.
                    dblAmtOfTaxDeductedOn8 += Val(objRead.Item("AmtOfTaxDeductedOn8"))
                End If
                objRead.Close()
                objCmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And IfNull(UpdationMode,'') Not IN ('Delete')" & " And ChallanRowNo = 0" & " And CollectionCode Like CONCAT(@CollectionCode,'%')" & " And IfNull(TotalTaxCollected,0) > 0"
                Call CheckDatabaseConnection()
                objCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                objCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                objCmd.Parameters.AddWithValue("@ReturnType", str27EQ4ReturnType)
                objCmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                objRead = objCmd.ExecuteReader
                If (objRead.Read()) Then
                    ' Final addition to this total. Like the others, it is left for the caller to
                    ' read from the form field after the method returns.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(objRead.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                objRead.Close()
                objCmd = Nothing
            End If
        End If

' This is reached both at the normal end and through Resume Label after an error. A reader left
' open by a failed query is closed here.
Label:
        ' objRead is Nothing only when no ExecuteReader has returned yet, for example when the
        ' section Trim, a table check or the first query itself failed. Then there is no reader to
        ' close.
        If Not objRead Is Nothing Then
            ' The command reference is dropped before Close, so Close is the last step on this
            ' path.
            objCmd = Nothing
            ' After a normal run this is called again on the last reader, which is already closed.
            ' After an error it closes the reader whose Read or Item call failed, so the shared
            ' connection is not left with an open reader.
            objRead.Close()
        End If
        ' Runs on every path, including the case where no reader was ever opened.
        objCmd = Nothing
        ' Without Exit Sub the normal path would fall through into ErrHandler and show the error
        ' box after every successful run.
        Exit Sub
' Resume Label clears the error and returns to the cleanup. The caller gets no exception, and the
' totals hold whatever was added before the failure.
ErrHandler:
        ' The message names the form and method and adds Err.Description on a new line. MsgBox is
        ' modal, so the method does not return until the user closes it.
        MsgBox("Error at frmTDSReportFor3CD : GetForm27EQTotalAmtDetail " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume jumps to Label rather than back to the failing statement, so after the first
        ' error every remaining query and quarter is skipped.
        Resume Label
    End Sub

#End Region

End Class
